/*
 * Declares a hidden sink helper for _IAnnotationEvents that holds only an integer cookie, set to
 * zero when code in this assembly creates it.
 */
namespace ACCESSIBLEIMAGELib
{


    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class _IAnnotationEvents_SinkHelper : _IAnnotationEvents
    {
        public int m_dwCookie;

        internal _IAnnotationEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
        }
    }

}
