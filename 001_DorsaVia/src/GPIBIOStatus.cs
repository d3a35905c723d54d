/*
 * Consecutive codes 1 to 9 naming GPIB status items such as lines, controller, talker, listener
 * and address. They are not powers of two, so they cannot be combined as flags.
 */
namespace DorsaVia {
    
    
    public enum GPIBIOStatus {
        
        GPIB_IOStatus_REMLine = 1,
        
        GPIB_IOStatus_SRQLine = 2,
        
        GPIB_IOStatus_NDAC = 3,
        
        GPIB_IOStatus_SystemController = 4,
        
        GPIB_IOStatus_ActiveController = 5,
        
        GPIB_IOStatus_Talker = 6,
        
        GPIB_IOStatus_Listener = 7,
        
        GPIB_IOStatus_Address = 8,
        
        GPIB_IOStatus_Lines = 9,
    }
}
