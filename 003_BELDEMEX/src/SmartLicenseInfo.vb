' Holds one licence record as plain fields, each behind a property that reads or writes it with no
' checks, conversion or side effects. Nothing here reads files or computes anything, so every
' value, including the expiry and block flags, is whatever a caller last assigned. Related values
' are never kept in step: a date and its matching flag or day count must be set together by the
' caller. Clone gives an independent copy of a filled record, and SmartLicenseInfoCollection
' gathers such records in a list.
Option Strict Off
Option Explicit On


Imports System


''' <summary>
''' There is no constructor, so a new instance starts with Nothing in every String, False in every
''' Boolean, 0 in every Integer and Date.MinValue (#1/1/0001#) in every Date until a setter runs.
''' </summary>
Public Class SmartLicenseInfo
    ''' <summary>
    ''' Kept as the exact string assigned; no format or length is enforced.
    ''' </summary>
    Private FAcLicenseModuleHID As String
    ''' <summary>
    ''' Stands apart from ProductExpiryDate and CoverExpiryDate; no code here compares or derives
    ''' one from another.
    ''' </summary>
    Private FFileExpiryDate As Date
    ''' <summary>
    ''' Stays False on a new record, so an unfilled record reads as not activated.
    ''' </summary>
    Private FProductIsActivate As Boolean
    Private FProductRegisteredToCompanyName As String
    Private FProductRegisteredToCompanyROC As String
    Private FProductSerialKey As String
    Private FProductActivationDate As Date
    ''' <summary>
    ''' Any string is accepted; no fixed set of license types is checked.
    ''' </summary>
    Private FProductLicenseType As String
    ''' <summary>
    ''' Integer with no bound check, so 0 or a negative count is stored unchanged.
    ''' </summary>
    Private FProductLicenseUserCount As Integer
    Private FProductRegKey As String
    Private FProductLicenseKey As String
    Private FProductName As String

    ''' <summary>
    ''' The block and void flags are independent of each other and of the dates; nothing here
    ''' compares ProductBlockFromDate with the current date.
    ''' </summary>
    Private FProductIsBlock As Boolean
    Private FProductBlockFromDate As Date
    Private FProductBlockMessage As String
    Private FProductIsVoid As Boolean

    ''' <summary>
    ''' ProductIsExpired is not derived from ProductExpiryDate: setting the date to yesterday leaves
    ''' the flag False until a caller also sets it to True.
    ''' </summary>
    Private FProductExpiryDate As Date
    Private FProductIsExpired As Boolean

    Private FServiceProviderName As String
    Private FServiceProviderContactPerson As String
    Private FServiceProviderTelephone As String
    Private FServiceProviderFax As String
    Private FServiceProviderEmail As String
    Private FServiceProviderWebSite As String
    Private FEldeNixWebSite As String

    ''' <summary>
    ''' CoverExpiryDate, CoverActivationDate and CoverDaysToExpire are all stored separately;
    ''' changing one does not update the others.
    ''' </summary>
    Private FCoverIsSubscribe As Boolean
    Private FCoverProductSerialKey As String
    Private FCoverSerialKey As String
    Private FCoverActivationDate As Date
    Private FCoverExpiryDate As Date
    ''' <summary>
    ''' Holds whatever count is assigned; it is not computed from CoverExpiryDate, so a date 10 days
    ''' ahead still reads 0 here unless 10 is also set, and a negative value is accepted.
    ''' </summary>
    Private FCoverDaysToExpire As Integer
    Private FCoverYearVersion As Integer


    Private FSmartBizModuleName As String
    Private FProductCountryName As String

    ' ICenter
    Private FICenter_Allow_Business_Intelligence As Boolean
    Private FICenter_Allow_Promotion As Boolean


    ' POS
    Private FPOS_CCTV_Integration As Boolean
    Private FPOS_INCard_Integration As Boolean
    Private FPOS_MIFARE_Integration As Boolean

    ' DynaMod
    Private FDynaMod_STD_Accounting_UserCount As Integer
    Private FDynaMod_STD_Inventory_UserCount As Integer
    Private FDynaMod_STD_Full_UserCount As Integer

    Private FDynaMod_PRO_Accounting_UserCount As Integer
    Private FDynaMod_PRO_Inventory_UserCount As Integer
    Private FDynaMod_PRO_Full_UserCount As Integer

    Private FDynaMod_ENT_Accounting_UserCount As Integer
    Private FDynaMod_ENT_Inventory_UserCount As Integer
    Private FDynaMod_ENT_Full_UserCount As Integer

    ''' <summary>
    ''' Two separate Boolean switches, both False on a new record.
    ''' </summary>
    Private FDynaMod_SpecialModule_BusinessIntelligence As Boolean
    Private FDynaMod_SpecialModule_StockMatrix As Boolean


    ''' <summary>
    ''' Every property follows this shape: the getter returns one backing field and the setter
    ''' overwrites it with no validation or change notification.
    ''' </summary>
    Public Property AcLicenseModuleHID() As String
        Get
            Return FAcLicenseModuleHID
        End Get
        Set(ByVal Value As String)
            FAcLicenseModuleHID = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads Date.MinValue if never set, which compares as earlier than any real date.
    ''' </summary>
    Public Property FileExpiryDate() As Date
        Get
            Return FFileExpiryDate
        End Get
        Set(ByVal Value As Date)
            FFileExpiryDate = Value
        End Set
    End Property

    Public Property ProductIsActivate() As Boolean
        Get
            Return FProductIsActivate
        End Get
        Set(ByVal Value As Boolean)
            FProductIsActivate = Value
        End Set
    End Property

    Public Property ProductRegisteredToCompanyName() As String
        Get
            Return FProductRegisteredToCompanyName
        End Get
        Set(ByVal Value As String)
            FProductRegisteredToCompanyName = Value
        End Set
    End Property
    Public Property ProductRegisteredToCompanyROC() As String
        Get
            Return FProductRegisteredToCompanyROC
        End Get
        Set(ByVal Value As String)
            FProductRegisteredToCompanyROC = Value
        End Set
    End Property
    Public Property ProductSerialKey() As String
        Get
            Return FProductSerialKey
        End Get
        Set(ByVal Value As String)
            FProductSerialKey = Value
        End Set
    End Property
    Public Property ProductActivationDate() As Date
        Get
            Return FProductActivationDate
        End Get
        Set(ByVal Value As Date)
            FProductActivationDate = Value
        End Set
    End Property
    Public Property ProductRegKey() As String
        Get
            Return FProductRegKey
        End Get
        Set(ByVal Value As String)
            FProductRegKey = Value
        End Set
    End Property
    Public Property ProductLicenseKey() As String
        Get
            Return FProductLicenseKey
        End Get
        Set(ByVal Value As String)
            FProductLicenseKey = Value
        End Set
    End Property
    Public Property ProductName() As String
        Get
            Return FProductName
        End Get
        Set(ByVal Value As String)
            FProductName = Value
        End Set
    End Property
    Public Property ProductLicenseType() As String
        Get
            Return FProductLicenseType
        End Get
        Set(ByVal Value As String)
            FProductLicenseType = Value
        End Set
    End Property
    Public Property ProductLicenseUserCount() As Integer
        Get
            ' Assigning to the property name inside Get returns that value just as Return does.
            ProductLicenseUserCount = FProductLicenseUserCount
        End Get
        Set(ByVal Value As Integer)
            FProductLicenseUserCount = Value
        End Set
    End Property
    Public Property ProductIsBlock() As Boolean
        Get
            Return FProductIsBlock
        End Get
        Set(ByVal Value As Boolean)
            FProductIsBlock = Value
        End Set
    End Property
    Public Property ProductBlockFromDate() As Date
        Get
            Return FProductBlockFromDate
        End Get
        Set(ByVal Value As Date)
            FProductBlockFromDate = Value
        End Set
    End Property
    Public Property ProductBlockMessage() As String
        Get
            Return FProductBlockMessage
        End Get
        Set(ByVal Value As String)
            FProductBlockMessage = Value
        End Set
    End Property
    ''' <summary>
    ''' Nothing in this class sets this flag back to False; only the setter changes it.
    ''' </summary>
    Public Property ProductIsVoid() As Boolean
        Get
            Return FProductIsVoid
        End Get
        Set(ByVal Value As Boolean)
            FProductIsVoid = Value
        End Set
    End Property
    ''' <summary>
    ''' A fresh record returns #1/1/0001# here, so a check that this date is before today is True
    ''' before any value is loaded.
    ''' </summary>
    Public Property ProductExpiryDate() As Date
        Get
            Return FProductExpiryDate
        End Get
        Set(ByVal Value As Date)
            FProductExpiryDate = Value
        End Set
    End Property
    Public Property ProductIsExpired() As Boolean
        Get
            Return FProductIsExpired
        End Get
        Set(ByVal Value As Boolean)
            FProductIsExpired = Value
        End Set
    End Property
    Public Property ServiceProviderName() As String
        Get
            Return FServiceProviderName
        End Get
        Set(ByVal Value As String)
            FServiceProviderName = Value
        End Set
    End Property
    Public Property ServiceProviderContactPerson() As String
        Get
            Return FServiceProviderContactPerson
        End Get
        Set(ByVal Value As String)
            FServiceProviderContactPerson = Value
        End Set
    End Property
    Public Property ServiceProviderTelephone() As String
        Get
            Return FServiceProviderTelephone
        End Get
        Set(ByVal Value As String)
            FServiceProviderTelephone = Value
        End Set
    End Property
    Public Property ServiceProviderFax() As String
        Get
            Return FServiceProviderFax
        End Get
        Set(ByVal Value As String)
            FServiceProviderFax = Value
        End Set
    End Property
    Public Property ServiceProviderEmail() As String
        Get
            Return FServiceProviderEmail
        End Get
        Set(ByVal Value As String)
            FServiceProviderEmail = Value
        End Set
    End Property
    Public Property ServiceProviderWebSite() As String
        Get
            Return FServiceProviderWebSite
        End Get
        Set(ByVal Value As String)
            FServiceProviderWebSite = Value
        End Set
    End Property
    Public Property EldeNixWebSite() As String
        Get
            Return FEldeNixWebSite
        End Get
        Set(ByVal Value As String)
            FEldeNixWebSite = Value
        End Set
    End Property
    Public Property CoverIsSubscribe() As Boolean
        Get
            Return FCoverIsSubscribe
        End Get
        Set(ByVal Value As Boolean)
            FCoverIsSubscribe = Value
        End Set
    End Property
    Public Property CoverProductSerialKey() As String
        Get
            Return FCoverProductSerialKey
        End Get
        Set(ByVal Value As String)
            FCoverProductSerialKey = Value
        End Set
    End Property
    Public Property CoverSerialKey() As String
        Get
            Return FCoverSerialKey
        End Get
        Set(ByVal Value As String)
            FCoverSerialKey = Value
        End Set
    End Property
    Public Property CoverActivationDate() As Date
        Get
            Return FCoverActivationDate
        End Get
        Set(ByVal Value As Date)
            FCoverActivationDate = Value
        End Set
    End Property
    Public Property CoverExpiryDate() As Date
        Get
            Return FCoverExpiryDate
        End Get
        Set(ByVal Value As Date)
            FCoverExpiryDate = Value
        End Set
    End Property
    ''' <summary>
    ''' Only the setter changes this value; it does not count down as time passes.
    ''' </summary>
    Public Property CoverDaysToExpire() As Integer
        Get
            Return FCoverDaysToExpire
        End Get
        Set(ByVal Value As Integer)
            FCoverDaysToExpire = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored as a plain Integer; 0 on a new record.
    ''' </summary>
    Public Property CoverYearVersion() As Integer
        Get
            Return FCoverYearVersion
        End Get
        Set(ByVal Value As Integer)
            FCoverYearVersion = Value
        End Set
    End Property

    ''' <summary>
    ''' Any string is accepted, including Nothing.
    ''' </summary>
    Public Property SmartBizModuleName() As String
        Get
            Return FSmartBizModuleName
        End Get
        Set(ByVal Value As String)
            FSmartBizModuleName = Value
        End Set
    End Property

    Public Property ProductCountryName() As String
        Get
            Return FProductCountryName
        End Get
        Set(ByVal Value As String)
            FProductCountryName = Value
        End Set
    End Property

    Public Property ICenter_Allow_Business_Intelligence() As Boolean
        Get
            Return FICenter_Allow_Business_Intelligence
        End Get
        Set(ByVal Value As Boolean)
            FICenter_Allow_Business_Intelligence = Value
        End Set
    End Property

    Public Property ICenter_Allow_Promotion() As Boolean
        Get
            Return FICenter_Allow_Promotion
        End Get
        Set(ByVal Value As Boolean)
            FICenter_Allow_Promotion = Value
        End Set
    End Property

    Public Property POS_CCTV_Integration() As Boolean
        Get
            Return FPOS_CCTV_Integration
        End Get
        Set(ByVal Value As Boolean)
            FPOS_CCTV_Integration = Value
        End Set
    End Property

    Public Property POS_INCard_Integration() As Boolean
        Get
            Return FPOS_INCard_Integration
        End Get
        Set(ByVal Value As Boolean)
            FPOS_INCard_Integration = Value
        End Set
    End Property

    Public Property POS_MIFARE_Integration() As Boolean
        Get
            Return FPOS_MIFARE_Integration
        End Get
        Set(ByVal Value As Boolean)
            FPOS_MIFARE_Integration = Value
        End Set
    End Property

    Public Property DynaMod_STD_Accounting_UserCount() As Integer
        Get
            Return FDynaMod_STD_Accounting_UserCount
        End Get
        Set(ByVal Value As Integer)
            FDynaMod_STD_Accounting_UserCount = Value
        End Set
    End Property

    Public Property DynaMod_STD_Inventory_UserCount() As Integer
        Get
            Return FDynaMod_STD_Inventory_UserCount
        End Get
        Set(ByVal Value As Integer)
            FDynaMod_STD_Inventory_UserCount = Value
        End Set
    End Property

    Public Property DynaMod_STD_Full_UserCount() As Integer
        Get
            Return FDynaMod_STD_Full_UserCount
        End Get
        Set(ByVal Value As Integer)
            FDynaMod_STD_Full_UserCount = Value
        End Set
    End Property

    Public Property DynaMod_PRO_Accounting_UserCount() As Integer
        Get
            Return FDynaMod_PRO_Accounting_UserCount
        End Get
        Set(ByVal Value As Integer)
            FDynaMod_PRO_Accounting_UserCount = Value
        End Set
    End Property

    Public Property DynaMod_PRO_Inventory_UserCount() As Integer
        Get
            Return FDynaMod_PRO_Inventory_UserCount
        End Get
        Set(ByVal Value As Integer)
            FDynaMod_PRO_Inventory_UserCount = Value
        End Set
    End Property

    Public Property DynaMod_PRO_Full_UserCount() As Integer
        Get
            Return FDynaMod_PRO_Full_UserCount
        End Get
        Set(ByVal Value As Integer)
            FDynaMod_PRO_Full_UserCount = Value
        End Set
    End Property

    Public Property DynaMod_ENT_Accounting_UserCount() As Integer
        Get
            Return FDynaMod_ENT_Accounting_UserCount
        End Get
        Set(ByVal Value As Integer)
            FDynaMod_ENT_Accounting_UserCount = Value
        End Set
    End Property

    Public Property DynaMod_ENT_Inventory_UserCount() As Integer
        Get
            Return FDynaMod_ENT_Inventory_UserCount
        End Get
        Set(ByVal Value As Integer)
            FDynaMod_ENT_Inventory_UserCount = Value
        End Set
    End Property

    Public Property DynaMod_ENT_Full_UserCount() As Integer
        Get
            Return FDynaMod_ENT_Full_UserCount
        End Get
        Set(ByVal Value As Integer)
            FDynaMod_ENT_Full_UserCount = Value
        End Set
    End Property


    Public Property DynaMod_SpecialModule_BusinessIntelligence() As Boolean
        Get
            Return FDynaMod_SpecialModule_BusinessIntelligence
        End Get
        Set(ByVal Value As Boolean)
            FDynaMod_SpecialModule_BusinessIntelligence = Value
        End Set
    End Property

    Public Property DynaMod_SpecialModule_StockMatrix() As Boolean
        Get
            Return FDynaMod_SpecialModule_StockMatrix
        End Get
        Set(ByVal Value As Boolean)
            FDynaMod_SpecialModule_StockMatrix = Value
        End Set
    End Property

    ''' <summary>
    ''' A copy of this record, so that a scan keeps one entry per licence file.
    ''' </summary>
    Public Function Clone() As SmartLicenseInfo
        ' MemberwiseClone copies every field. All fields are value types or immutable Strings, so
        ' setting a property on the copy leaves the original unchanged.
        Return CType(Me.MemberwiseClone(), SmartLicenseInfo)
    End Function

End Class
