using System;

namespace DALNELIO.Common.Defs.CS
{
    public static class Constants
    {

        public const string K3000_VersionRegistryCode = "1403";

        public const string K1000_PRODUCT_VERSION = "14.10";
        public const int K1000_MajorVersion = 14; //Version number not minor
        public const int K1000_MinorVersion = 10;
        public const string K1000_PRODUCT_VERSION_FOR_REGISTRATION = "14.0"; //Product Version Number for Fulfillment, Root domain folder

        /// <summary>
        /// Keep this string in step with the two ints below, as "16.13" with 16 and 13. The
        /// registration string uses only the major version.
        /// </summary>
        public const string K3000_PRODUCT_VERSION = "16.13";
        public const int K3000_MajorVersion = 16; //Version number not minor
        public const int K3000_MinorVersion = 13;
        public const string K3000_PRODUCT_VERSION_FOR_REGISTRATION = "16.0"; //Product Version Number for Fulfillment, Root domain folder

        public const string WELNEMEX_BUILD_NUMBER = "443";
    }
}
