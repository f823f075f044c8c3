namespace MSComctlLib {

    /// <summary>
    /// Values go to COM as integers and must stay 0 and 1.
    /// </summary>
    [System.Runtime.InteropServices.Guid("F08DF951-8592-11D1-B16A-00C0F0283628")]
    public enum TextPositionConstants {
        
        sldAboveLeft = 0,
        
        sldBelowRight = 1,
    }
}
