' Implements ISmartLicenseReader as a COM class whose getters each forward to the SmartLicInfo of
' a SmartLicenseManager held in a field. FindLicenseByName creates that manager and loads the
' named module's license. It must run before any getter, because otherwise the field is Nothing
' and the getter throws a NullReferenceException. Each Agent method builds a new
' SmartLicenseAgent: register and deactivate hand it the current manager, while the others use
' only their arguments. Inheriting MarshalByRefObject means remoting or cross-AppDomain callers
' reach this instance through a proxy, so the loaded manager stays with the one object.
Imports BELDEMEX.SmartLicenseManager
Imports System.Runtime.InteropServices

''' <summary>
''' With ClassInterfaceType.None, COM clients reach this class only through ISmartLicenseReader. A
''' public member added here without also adding it to the interface is invisible to COM.
''' </summary>
<Guid("59EE53EF-A762-4300-90B6-381FB2478326"), ClassInterface(ClassInterfaceType.None)> _
Public Class SmartLicenseReader
    Inherits MarshalByRefObject
    Implements ISmartLicenseReader

    ''' <summary>
    ''' Assigned only by FindLicenseByName and replaced on each call. Every getter, and both
    ''' register and deactivate, read whichever manager was created last.
    ''' </summary>
    Private FLicenseManger As SmartLicenseManager
    ''' <summary>
    ''' Each Agent method overwrites this with a fresh agent, so no agent state carries from one
    ''' call to the next.
    ''' </summary>
    Private FLicenseAgent As SmartLicenseAgent

#Region "SaleTouch Product Information"
    ''' <summary>
    ''' Like every getter in these regions, this dereferences FLicenseManger with no Nothing check,
    ''' so calling it before FindLicenseByName throws.
    ''' </summary>
    Public Function EldeNixWebSite() As String Implements ISmartLicenseReader.EldeNixWebSite
        Return FLicenseManger.SmartLicInfo.EldeNixWebSite
    End Function

    Public Function ProductIsActivate() As Boolean Implements ISmartLicenseReader.ProductIsActivate
        Return FLicenseManger.SmartLicInfo.ProductIsActivate
    End Function

    Public Function ProductSerialKey() As String Implements ISmartLicenseReader.ProductSerialKey
        Return FLicenseManger.SmartLicInfo.ProductSerialKey
    End Function

    Public Function ProductLicenseKey() As String Implements ISmartLicenseReader.ProductLicenseKey
        Return FLicenseManger.SmartLicInfo.ProductLicenseKey
    End Function

    Public Function ProductRegisteredToCompanyName() As String Implements ISmartLicenseReader.ProductRegisteredToCompanyName
        Return FLicenseManger.SmartLicInfo.ProductRegisteredToCompanyName
    End Function

    Public Function ProductRegisteredToCompanyROC() As String Implements ISmartLicenseReader.ProductRegisteredToCompanyROC
        Return FLicenseManger.SmartLicInfo.ProductRegisteredToCompanyROC
    End Function

    ''' <summary>
    ''' Date getters return whatever Date SmartLicInfo holds. No conversion or adjustment is applied
    ''' here.
    ''' </summary>
    Public Function ProductActivationDate() As Date Implements ISmartLicenseReader.ProductActivationDate
        Return FLicenseManger.SmartLicInfo.ProductActivationDate
    End Function

    Public Function ProductLicenseType() As String Implements ISmartLicenseReader.ProductLicenseType
        Return FLicenseManger.SmartLicInfo.ProductLicenseType
    End Function

    Public Function ProductLicenseUserCount() As Integer Implements ISmartLicenseReader.ProductLicenseUserCount
        Return FLicenseManger.SmartLicInfo.ProductLicenseUserCount
    End Function

    Public Function ProductIsBlock() As Boolean Implements ISmartLicenseReader.ProductIsBlock
        Return FLicenseManger.SmartLicInfo.ProductIsBlock
    End Function

    Public Function ProductBlockFromDate() As Date Implements ISmartLicenseReader.ProductBlockFromDate
        Return FLicenseManger.SmartLicInfo.ProductBlockFromDate
    End Function

    Public Function ProductBlockMessage() As String Implements ISmartLicenseReader.ProductBlockMessage
        Return FLicenseManger.SmartLicInfo.ProductBlockMessage
    End Function

    Public Function SmartBizModuleName() As String Implements ISmartLicenseReader.SmartBizModuleName
        Return FLicenseManger.SmartLicInfo.SmartBizModuleName
    End Function

    Public Function ProductCountryName() As String Implements ISmartLicenseReader.ProductCountryName
        Return FLicenseManger.SmartLicInfo.ProductCountryName
    End Function

    ''' <summary>
    ''' All nine DynaMod user-count getters follow one pattern: a tier (STD, PRO or ENT) by a scope
    ''' (Accounting, Inventory or Full), each a direct read of SmartLicInfo.
    ''' </summary>
    Public Function DynaMod_STD_Accounting_UserCount() As Integer Implements ISmartLicenseReader.DynaMod_STD_Accounting_UserCount
        Return FLicenseManger.SmartLicInfo.DynaMod_STD_Accounting_UserCount
    End Function
    Public Function DynaMod_STD_Inventory_UserCount() As Integer Implements ISmartLicenseReader.DynaMod_STD_Inventory_UserCount
        Return FLicenseManger.SmartLicInfo.DynaMod_STD_Inventory_UserCount
    End Function
    Public Function DynaMod_STD_Full_UserCount() As Integer Implements ISmartLicenseReader.DynaMod_STD_Full_UserCount
        Return FLicenseManger.SmartLicInfo.DynaMod_STD_Full_UserCount
    End Function

    Public Function DynaMod_PRO_Accounting_UserCount() As Integer Implements ISmartLicenseReader.DynaMod_PRO_Accounting_UserCount
        Return FLicenseManger.SmartLicInfo.DynaMod_PRO_Accounting_UserCount
    End Function
    Public Function DynaMod_PRO_Inventory_UserCount() As Integer Implements ISmartLicenseReader.DynaMod_PRO_Inventory_UserCount
        Return FLicenseManger.SmartLicInfo.DynaMod_PRO_Inventory_UserCount
    End Function
    Public Function DynaMod_PRO_Full_UserCount() As Integer Implements ISmartLicenseReader.DynaMod_PRO_Full_UserCount
        Return FLicenseManger.SmartLicInfo.DynaMod_PRO_Full_UserCount
    End Function

    Public Function DynaMod_ENT_Accounting_UserCount() As Integer Implements ISmartLicenseReader.DynaMod_ENT_Accounting_UserCount
        Return FLicenseManger.SmartLicInfo.DynaMod_ENT_Accounting_UserCount
    End Function
    Public Function DynaMod_ENT_Inventory_UserCount() As Integer Implements ISmartLicenseReader.DynaMod_ENT_Inventory_UserCount
        Return FLicenseManger.SmartLicInfo.DynaMod_ENT_Inventory_UserCount
    End Function
    Public Function DynaMod_ENT_Full_UserCount() As Integer Implements ISmartLicenseReader.DynaMod_ENT_Full_UserCount
        Return FLicenseManger.SmartLicInfo.DynaMod_ENT_Full_UserCount
    End Function

    ''' <summary>
    ''' The special-module flags are separate Booleans, independent of the per-tier user counts
    ''' above.
    ''' </summary>
    Public Function DynaMod_SpecialModule_BusinessIntelligence() As Boolean Implements ISmartLicenseReader.DynaMod_SpecialModule_BusinessIntelligence
        Return FLicenseManger.SmartLicInfo.DynaMod_SpecialModule_BusinessIntelligence
    End Function

    Public Function DynaMod_SpecialModule_StockMatrix() As Boolean Implements ISmartLicenseReader.DynaMod_SpecialModule_StockMatrix
        Return FLicenseManger.SmartLicInfo.DynaMod_SpecialModule_StockMatrix
    End Function

    Public Function ICenter_Allow_Business_Intelligence() As Boolean Implements ISmartLicenseReader.ICenter_Allow_Business_Intelligence
        Return FLicenseManger.SmartLicInfo.ICenter_Allow_Business_Intelligence
    End Function

    Public Function ICenter_Allow_Promotion() As Boolean Implements ISmartLicenseReader.ICenter_Allow_Promotion
        Return FLicenseManger.SmartLicInfo.ICenter_Allow_Promotion
    End Function

    ''' <summary>
    ''' The POS integration flags, like the ICenter flags above, are plain Boolean pass-throughs.
    ''' They are computed or combined nowhere in this class.
    ''' </summary>
    Public Function POS_CCTV_Integration() As Boolean Implements ISmartLicenseReader.POS_CCTV_Integration
        Return FLicenseManger.SmartLicInfo.POS_CCTV_Integration
    End Function

    Public Function POS_INCard_Integration() As Boolean Implements ISmartLicenseReader.POS_INCard_Integration
        Return FLicenseManger.SmartLicInfo.POS_INCard_Integration
    End Function

    Public Function POS_MIFARE_Integration() As Boolean Implements ISmartLicenseReader.POS_MIFARE_Integration
        Return FLicenseManger.SmartLicInfo.POS_MIFARE_Integration
    End Function
#End Region

#Region "SaleTouch Cover Information"
    ''' <summary>
    ''' Every cover value comes from the same SmartLicInfo loaded by FindLicenseByName, so all of
    ''' them change together when another module is looked up.
    ''' </summary>
    Public Function CoverIsSubscribe() As Boolean Implements ISmartLicenseReader.CoverIsSubscribe
        Return FLicenseManger.SmartLicInfo.CoverIsSubscribe
    End Function

    Public Function CoverSerialKey() As String Implements ISmartLicenseReader.CoverSerialKey
        Return FLicenseManger.SmartLicInfo.CoverSerialKey
    End Function

    Public Function CoverProductSerialKey() As String Implements ISmartLicenseReader.CoverProductSerialKey
        Return FLicenseManger.SmartLicInfo.CoverProductSerialKey
    End Function

    Public Function CoverActivationDate() As Date Implements ISmartLicenseReader.CoverActivationDate
        Return FLicenseManger.SmartLicInfo.CoverActivationDate
    End Function

    Public Function CoverExpiryDate() As Date Implements ISmartLicenseReader.CoverExpiryDate
        Return FLicenseManger.SmartLicInfo.CoverExpiryDate
    End Function

    ''' <summary>
    ''' Returns SmartLicInfo.CoverDaysToExpire as is. This reader does not derive it from
    ''' CoverExpiryDate.
    ''' </summary>
    Public Function CoverDaysToExpire() As Integer Implements ISmartLicenseReader.CoverDaysToExpire
        Return FLicenseManger.SmartLicInfo.CoverDaysToExpire
    End Function

    Public Function CoverYearVersion() As Integer Implements ISmartLicenseReader.CoverYearVersion
        Return FLicenseManger.SmartLicInfo.CoverYearVersion
    End Function
#End Region

#Region "SaleTouch Service Provider Information"
    ''' <summary>
    ''' The service provider details are strings passed through from the SmartLicInfo of the last
    ''' loaded license.
    ''' </summary>
    Public Function ServiceProviderName() As String Implements ISmartLicenseReader.ServiceProviderName
        Return FLicenseManger.SmartLicInfo.ServiceProviderName
    End Function
    Public Function ServiceProviderContactPerson() As String Implements ISmartLicenseReader.ServiceProviderContactPerson
        Return FLicenseManger.SmartLicInfo.ServiceProviderContactPerson
    End Function
    Public Function ServiceProviderTelephone() As String Implements ISmartLicenseReader.ServiceProviderTelephone
        Return FLicenseManger.SmartLicInfo.ServiceProviderTelephone
    End Function
    Public Function ServiceProviderFax() As String Implements ISmartLicenseReader.ServiceProviderFax
        Return FLicenseManger.SmartLicInfo.ServiceProviderFax
    End Function
    Public Function ServiceProviderEmail() As String Implements ISmartLicenseReader.ServiceProviderEmail
        Return FLicenseManger.SmartLicInfo.ServiceProviderEmail
    End Function
    Public Function ServiceProviderWebSite() As String Implements ISmartLicenseReader.ServiceProviderWebSite
        Return FLicenseManger.SmartLicInfo.ServiceProviderWebSite
    End Function
#End Region


#Region "SLAgent"

    Public Function FindLicenseByName(ByVal strModuleName As String) As Boolean Implements ISmartLicenseReader.FindLicenseByName
        ' A new manager replaces the old one before the lookup runs. Even when the lookup returns
        ' False, the previous license is gone and the getters then read from this fresh manager.
        FLicenseManger = New SmartLicenseManager
        ' The manager's result is returned unchanged, and FLicenseManger stays assigned whether it
        ' is True or False.
        Return FLicenseManger.FindLicenseByName(strModuleName)
    End Function

    Public Function AgentIsLicenseKeyValid(ByVal strLicenseKey As String) As Boolean Implements ISmartLicenseReader.AgentIsLicenseKeyValid
        ' Validation uses only the key argument and never touches FLicenseManger, so it works
        ' before FindLicenseByName.
        FLicenseAgent = New SmartLicenseAgent
        Return FLicenseAgent.IsLicenseKeyValid(strLicenseKey)
    End Function

    Public Sub AgentRegisterLicense() Implements ISmartLicenseReader.AgentRegisterLicense
        FLicenseAgent = New SmartLicenseAgent
        ' Hands the agent the currently loaded manager. If FindLicenseByName was never called, the
        ' agent receives Nothing.
        FLicenseAgent.RegisterLicense(FLicenseManger)
    End Sub

    Public Sub AgentDeactivateLicense() Implements ISmartLicenseReader.AgentDeactivateLicense
        FLicenseAgent = New SmartLicenseAgent
        ' Has the same dependency as AgentRegisterLicense: it acts on whatever manager
        ' FindLicenseByName last left in FLicenseManger.
        FLicenseAgent.DeactivateLicense(FLicenseManger)
    End Sub

    Public Function AgentGetServerDateTime() As Date Implements ISmartLicenseReader.AgentGetServerDateTime
        FLicenseAgent = New SmartLicenseAgent
        ' A new agent is built only for this query, and the loaded manager is not passed to it.
        Return FLicenseAgent.GetServerDateTime()
    End Function

    Public Function AgentCheckIsCoverDateValid(ByVal CoverSerialKey As String) As Boolean Implements ISmartLicenseReader.AgentCheckIsCoverDateValid
        FLicenseAgent = New SmartLicenseAgent
        ' Checks the key the caller supplies, which need not match CoverSerialKey of the loaded
        ' license.
        Return FLicenseAgent.CheckIsCoverDateValid(CoverSerialKey)
    End Function
#End Region


End Class
