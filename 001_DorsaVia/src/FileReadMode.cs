/*
 * Selects reading a file as text (1) or binary (2).
 */
namespace DorsaVia {
    
    
    public enum FileReadMode {
        
        File_ReadMode_Text = 1,
        
        File_ReadMode_Binary = 2,
    }
}
