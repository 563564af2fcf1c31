namespace ULTIMAWATERFALLLib {
    
    
    /// <summary>
    ///Enum enumCharType
    ///</summary>
    public enum enumCharType : int {
        
        /// <summary>
        ///Enum Member uw2D
        ///</summary>
        uw2D = 0,
        
        /// <summary>
        ///Enum Member uw3D
        ///</summary>
        uw3D = 1,
    }
}
