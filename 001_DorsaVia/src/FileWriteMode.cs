/*
 * Write modes: text 1, binary 2, appended text 3, appended binary 4.
 */
namespace DorsaVia {
    
    
    public enum FileWriteMode {
        
        File_WriteMode_Text = 1,
        
        File_WriteMode_Binary = 2,
        
        File_WriteMode_AppendText = 3,
        
        File_WriteMode_AppendBinary = 4,
    }
}
