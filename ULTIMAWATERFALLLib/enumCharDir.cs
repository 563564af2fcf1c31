namespace ULTIMAWATERFALLLib {
    
    
    /// <summary>
    ///Enum enumCharDir
    ///</summary>
    public enum enumCharDir : int {
        
        /// <summary>
        ///Enum Member uwSlope
        ///</summary>
        uwSlope = 0,
        
        /// <summary>
        ///Enum Member uwB2T
        ///</summary>
        uwB2T = 1,
        
        /// <summary>
        ///Enum Member uwR2L
        ///</summary>
        uwR2L = 2,
        
        /// <summary>
        ///Enum Member uwT2B
        ///</summary>
        uwT2B = 3,
        
        /// <summary>
        ///Enum Member uwNSlope
        ///</summary>
        uwNSlope = 4,
        
        /// <summary>
        ///Enum Member uwR2Lx
        ///</summary>
        uwR2Lx = 5,
    }
}
