namespace MSComctlLib {

    /// <summary>
    /// Integer values are sent to COM unchanged and must match the type library.
    /// </summary>
    [System.Runtime.InteropServices.Guid("1EFB6591-857C-11D1-B16A-00C0F0283628")]
    public enum TabStyleConstants {
        
        /// <summary>
        /// 0 is also what a zero-initialized field holds.
        /// </summary>
        tabTabs = 0,
        
        tabButtons = 1,
        
        tabFlatButtons = 2,
    }
}
