namespace MSComctlLib {

    /// <summary>
    /// Numbers 0 to 3 are passed to COM as is and must match the type library.
    /// </summary>
    [System.Runtime.InteropServices.Guid("F08DF950-8592-11D1-B16A-00C0F0283628")]
    public enum TickStyleConstants {
        
        sldBottomRight = 0,
        
        sldTopLeft = 1,
        
        sldBoth = 2,
        
        /// <summary>
        /// 3 turns ticks off; any value outside 0 to 3 is not a named member.
        /// </summary>
        sldNoTicks = 3,
    }
}
