/*
 * GPIB interrupt kinds, each a distinct power of two from 1 to 256, so several can be OR-ed into
 * one mask; for example SRQ | GET gives 65.
 */
namespace DorsaVia {
    
    
    public enum GPIBInterrupt {
        
        GPIB_Interrupt_SRQ = 1,
        
        GPIB_Interrupt_IFC = 2,
        
        GPIB_Interrupt_InterfaceActive = 4,
        
        GPIB_Interrupt_InterfaceDeactive = 8,
        
        GPIB_Interrupt_PPollConfig = 16,
        
        GPIB_Interrupt_RemoteLocal = 32,
        
        GPIB_Interrupt_GET = 64,
        
        GPIB_Interrupt_AddressedToTalk = 128,
        
        GPIB_Interrupt_AddressedToListen = 256,
    }
}
