' Holds fixed version numbers, a build number and braced product-code strings for two product
' lines, prefixed K1000 and K3000. Each line has a dotted version string, separate integer major
' and minor parts, and its own registration version string. None of these is derived from another,
' so a version change means editing all of them together.
Namespace DALNELIO.Common.Defs.VB
Public Class Constants
	Public Const K1000_PRODUCT_VERSION As String = "14.10"
	Public Const K1000_MajorVersion As Integer = 14
	Public Const K1000_MinorVersion As Integer = 10
	Public Const K1000_PRODUCT_VERSION_FOR_REGISTRATION As String = "14.1"
	Public Const K3000_PRODUCT_VERSION As String = "16.13"
	Public Const K3000_MajorVersion As Integer = 16
	Public Const K3000_MinorVersion As Integer = 13
	Public Const K3000_PRODUCT_VERSION_FOR_REGISTRATION As String = "16.0"
	Public Const K3000_VersionRegistryCode As String = "1403"
	Public Const WELNEMEX_BUILD_NUMBER As String = "443"
	Public Const K3000_CAMBIUM_ENGLISH_DEMO_INSTALL_PRODUCT_CODE As String = "{018D7B7D-1616-4337-8298-E3A0D072F2A2}"
	Public Const K3000_CAMBIUM_SPANISH_DEMO_INSTALL_PRODUCT_CODE As String = "{915A7CCD-BEDC-45BF-B223-BE25C0D73868}"
	Public Const K3000_BRIVODOR_DUTCH_DEMO_INSTALL_PRODUCT_CODE As String = "{CA045EA9-4089-415D-AF12-E2F732D4AC32}"
	''' <summary>
	''' The Dutch, French and German K3000 demo codes hold the same string, so changing one leaves
	''' the others as they are.
	''' </summary>
	Public Const K3000_BRIVODOR_FRENCH_DEMO_INSTALL_PRODUCT_CODE As String = "{CA045EA9-4089-415D-AF12-E2F732D4AC32}"
	Public Const K3000_BRIVODOR_GERMAN_DEMO_INSTALL_PRODUCT_CODE As String = "{CA045EA9-4089-415D-AF12-E2F732D4AC32}"
	Public Const K1000_CAMBIUM_ENGLISH_DEMO_INSTALL_PRODUCT_CODE As String = "{797FB785-D88C-40D9-83BD-CDD34DBB7EC6}"
	Public Const K1000_BRIVODOR_FRENCH_DEMO_INSTALL_PRODUCT_CODE As String = "{EE1124A1-2C03-479E-9955-84C7353C865B}"
	Public Const K1000_BRIVODOR_DUTCH_DEMO_INSTALL_PRODUCT_CODE As String = "{A70092B9-06B3-4E27-BC31-BD14EEB38D95}"
End Class
End Namespace
