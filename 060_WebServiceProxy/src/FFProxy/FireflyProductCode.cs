/*
 * Gives four product entries fixed integer values, so each maps to a specific number.
 */
using System.IdentityModel.Selectors;
using System.ServiceModel;

namespace WebServiceProxy.FFProxy
{        
    public enum FireflyProductCode
    {
        K3000V12CO_WIN_WEB_MAINT = 59,
        K3000V12BW_WIN_WEB_MAINT = 60,
        K3000V12LS_WIN_WEB_MAINT = 61,
        FIREFLY = 65
    }
}
