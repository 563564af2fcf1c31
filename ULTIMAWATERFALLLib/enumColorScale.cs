namespace ULTIMAWATERFALLLib {
    
    
    /// <summary>
    ///Enum enumColorScale
    ///</summary>
    public enum enumColorScale : int {
        
        /// <summary>
        ///Enum Member uwRGB
        ///</summary>
        uwRGB = 0,
        
        /// <summary>
        ///Enum Member uwBGR
        ///</summary>
        uwBGR = 1,
        
        /// <summary>
        ///Enum Member uwBW
        ///</summary>
        uwBW = 2,
        
        /// <summary>
        ///Enum Member uwWB
        ///</summary>
        uwWB = 3,
        
        /// <summary>
        ///Enum Member uwB
        ///</summary>
        uwB = 4,
        
        /// <summary>
        ///Enum Member uwG
        ///</summary>
        uwG = 5,
        
        /// <summary>
        ///Enum Member uwR
        ///</summary>
        uwR = 6,
    }
}
