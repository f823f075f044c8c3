namespace MSComctlLib {

    /// <summary>
    /// Numbers are passed to COM as is, so they must not be renumbered.
    /// </summary>
    [System.Runtime.InteropServices.Guid("1EFB6590-857C-11D1-B16A-00C0F0283628")]
    public enum TabWidthStyleConstants {
        
        /// <summary>
        /// 0 is the value of an unset field.
        /// </summary>
        tabJustified = 0,
        
        tabNonJustified = 1,
        
        tabFixed = 2,
    }
}
