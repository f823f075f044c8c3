/*
 * Defines two selection styles, numbered 0 and 1; the Guid identifies the COM enum.
 */
namespace MSComctlLib {

    [System.Runtime.InteropServices.Guid("1EFB6593-857C-11D1-B16A-00C0F0283628")]
    public enum TabSelStyleConstants {
        
        tabTabStandard = 0,
        
        tabTabOpposite = 1,
    }
}
