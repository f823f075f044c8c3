Namespace DALNELIO.Common.Defs.VB


''' <summary>
''' Version constants that must be updated before building setups
''' </summary>
Public Class Constants

    ''' <summary>
    ''' The version of the K1000
    ''' </summary>
    Public Const K1000_PRODUCT_VERSION As String = "14.10"
    ''' <summary>
    ''' These must equal the two parts of K1000_PRODUCT_VERSION: "14.10" splits into 14 and 10.
    ''' </summary>
    Public Const K1000_MajorVersion As Integer = 14
    Public Const K1000_MinorVersion As Integer = 10
    ''' <summary>
    ''' The registration form drops the trailing zero of the minor part, so 14.10 registers as 14.1.
    ''' </summary>
    Public Const K1000_PRODUCT_VERSION_FOR_REGISTRATION As String = "14.1"

    ''' <summary>
    ''' The version of the K3000. kMajorVersion and kMinorVersion are referenced elsewhere in the product -- this should be the one and only place (other than installer) for the version numbers.
    ''' </summary>
    Public Const K3000_PRODUCT_VERSION As String = "16.13"
    ''' <summary>
    ''' Keep these equal to the parts of K3000_PRODUCT_VERSION, 16 and 13, and change all three
    ''' together.
    ''' </summary>
    Public Const K3000_MajorVersion As Integer = 16
    Public Const K3000_MinorVersion As Integer = 13
    Public Const K3000_PRODUCT_VERSION_FOR_REGISTRATION As String = "16.0"     'Display versions as 16 or 16.1 instead of 16.10
    Public Const K3000_VersionRegistryCode As String = "1403"
    Public Const WELNEMEX_BUILD_NUMBER As String = "443"


    ''' <summary>
    ''' The CodeCode that must be compiled and build along with the K3000 Distrib
    ''' </summary>
    Public Const K3000_CAMBIUM_ENGLISH_DEMO_INSTALL_PRODUCT_CODE As String = "{018D7B7D-1616-4337-8298-E3A0D072F2A2}"
    Public Const K3000_CAMBIUM_SPANISH_DEMO_INSTALL_PRODUCT_CODE As String = "{915A7CCD-BEDC-45BF-B223-BE25C0D73868}"
    ''' <summary>
    ''' Dutch, French and German hold the same code. Each is a separate constant, so changing one
    ''' leaves the others as they are.
    ''' </summary>
    Public Const K3000_BRIVODOR_DUTCH_DEMO_INSTALL_PRODUCT_CODE As String = "{CA045EA9-4089-415D-AF12-E2F732D4AC32}"
    Public Const K3000_BRIVODOR_FRENCH_DEMO_INSTALL_PRODUCT_CODE As String = "{CA045EA9-4089-415D-AF12-E2F732D4AC32}"
    Public Const K3000_BRIVODOR_GERMAN_DEMO_INSTALL_PRODUCT_CODE As String = "{CA045EA9-4089-415D-AF12-E2F732D4AC32}"

    'CodeCode that must be compiled and build along with K1000 Distrib
    Public Const K1000_CAMBIUM_ENGLISH_DEMO_INSTALL_PRODUCT_CODE As String = "{797FB785-D88C-40D9-83BD-CDD34DBB7EC6}"
    ''' <summary>
    ''' The K1000 set has no Spanish or German entry, unlike the K3000 set.
    ''' </summary>
    Public Const K1000_BRIVODOR_FRENCH_DEMO_INSTALL_PRODUCT_CODE As String = "{EE1124A1-2C03-479E-9955-84C7353C865B}"
    Public Const K1000_BRIVODOR_DUTCH_DEMO_INSTALL_PRODUCT_CODE As String = "{A70092B9-06B3-4E27-BC31-BD14EEB38D95}"

End Class

End Namespace
