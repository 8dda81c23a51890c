''' <summary>
''' Declares the COM contract through which callers query a loaded license: product, cover,
''' service-provider and module values, plus agent operations that validate, register or deactivate
''' a license and check cover dates. InterfaceIsIUnknown exposes it as a vtable-only interface, so
''' COM clients bind to the fixed Guid and to the method order, and reordering or inserting members
''' breaks existing callers. In SmartLicenseReader, FindLicenseByName creates the manager that every
''' getter reads, so it has to be called first.
''' </summary>
<System.Runtime.InteropServices.Guid("6BEB55BE-C8BA-41AA-865E-C13132C46CE9"), System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)> _
Public Interface ISmartLicenseReader

    '================== SaleTouch Product Information ================
    Function FindLicenseByName(ByVal strModuleName As String) As Boolean
    Function EldeNixWebSite() As String

    ''' <summary>
    ''' ProductIsActivate and the getters below report only what the last FindLicenseByName loaded.
    ''' SmartLicenseReader reads each one from the manager's SmartLicInfo and does not check it
    ''' again.
    ''' </summary>
    Function ProductIsActivate() As Boolean
    Function ProductSerialKey() As String
    Function ProductLicenseKey() As String
    Function ProductRegisteredToCompanyName() As String
    Function ProductRegisteredToCompanyROC() As String
    Function ProductActivationDate() As Date
    Function ProductLicenseType() As String
    Function ProductLicenseUserCount() As Integer
    ''' <summary>
    ''' ProductBlockFromDate and ProductBlockMessage are separate reads from the same loaded license
    ''' as ProductIsBlock. Nothing in the reader links them to the flag.
    ''' </summary>
    Function ProductIsBlock() As Boolean
    Function ProductBlockFromDate() As Date
    Function ProductBlockMessage() As String


    '================== SaleTouch Cover Information ================
    Function CoverIsSubscribe() As Boolean
    Function CoverSerialKey() As String
    Function CoverProductSerialKey() As String
    Function CoverActivationDate() As Date
    Function CoverExpiryDate() As Date
    ''' <summary>
    ''' SmartLicenseReader passes this value through from SmartLicInfo and does no date arithmetic
    ''' with CoverExpiryDate itself.
    ''' </summary>
    Function CoverDaysToExpire() As Integer
    Function CoverYearVersion() As Integer


    '================== SaleTouch Service Provider Information ================
    Function ServiceProviderName() As String
    Function ServiceProviderContactPerson() As String
    Function ServiceProviderTelephone() As String
    Function ServiceProviderFax() As String
    Function ServiceProviderEmail() As String
    Function ServiceProviderWebSite() As String

    '================== SaleTouch Product Other Information ================
    Function SmartBizModuleName() As String
    Function ProductCountryName() As String

    Function ICenter_Allow_Business_Intelligence() As Boolean
    Function ICenter_Allow_Promotion() As Boolean

    Function POS_CCTV_Integration() As Boolean
    Function POS_INCard_Integration() As Boolean
    Function POS_MIFARE_Integration() As Boolean

    ''' <summary>
    ''' User counts come in three tiers (STD, PRO, ENT). Each tier has Accounting, Inventory and
    ''' Full counts, and all of them are read from the loaded license.
    ''' </summary>
    Function DynaMod_STD_Accounting_UserCount() As Integer
    Function DynaMod_STD_Inventory_UserCount() As Integer
    Function DynaMod_STD_Full_UserCount() As Integer

    Function DynaMod_PRO_Accounting_UserCount() As Integer
    Function DynaMod_PRO_Inventory_UserCount() As Integer
    Function DynaMod_PRO_Full_UserCount() As Integer

    Function DynaMod_ENT_Accounting_UserCount() As Integer
    Function DynaMod_ENT_Inventory_UserCount() As Integer
    Function DynaMod_ENT_Full_UserCount() As Integer

    Function DynaMod_SpecialModule_BusinessIntelligence() As Boolean
    Function DynaMod_SpecialModule_StockMatrix() As Boolean

    ''' <summary>
    ''' In SmartLicenseReader, only AgentRegisterLicense and AgentDeactivateLicense use the loaded
    ''' license manager. The other agent members work from their arguments alone.
    ''' </summary>
    Function AgentIsLicenseKeyValid(ByVal strLicenseKey As String) As Boolean
    Sub AgentRegisterLicense()
    Sub AgentDeactivateLicense()
    Function AgentGetServerDateTime() As Date
    ''' <summary>
    ''' Takes the cover serial key as an argument instead of using CoverSerialKey from the loaded
    ''' license, so a caller can check any key.
    ''' </summary>
    Function AgentCheckIsCoverDateValid(ByVal CoverSerialKey As String) As Boolean

End Interface
