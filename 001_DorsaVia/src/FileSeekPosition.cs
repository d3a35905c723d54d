/*
 * Seek's position argument: current (1), top (2) or bottom (3).
 */
namespace DorsaVia {
    
    
    public enum FileSeekPosition {
        
        File_Seek_Current = 1,
        
        File_Seek_Top = 2,
        
        File_Seek_Bottom = 3,
    }
}
