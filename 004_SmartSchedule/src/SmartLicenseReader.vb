''' <summary>
''' Shared copy of licence details read through the BELDEMEX library. Values change only through
''' RefreshData or the public setters. They show the last refresh plus any later assignments, not a
''' live read.
''' </summary>
Public Class SmartLicenseReader
    ''' <summary>
    ''' Single shared copy returned by Instance; the Private constructor means no other instance can
    ''' be created outside this class.
    ''' </summary>
    Private Shared FInstance As SmartLicenseReader

    ' AC License Information
    Private FAcLicenseModuleHID As String
    ''' <summary>
    ''' From this field through FProductBlockMessage, every field is overwritten by each RefreshData
    ''' call; the field just above it is not.
    ''' </summary>
    Private FProductIsActivate As Boolean
    Private FProductRegisteredToCompanyName As String
    Private FProductRegisteredToCompanyROC As String
    Private FProductSerialKey As String
    Private FProductActivationDate As Date
    Private FProductLicenseType As String
    Private FProductLicenseUserCount As Integer
    Private FProductIsBlock As Boolean
    Private FProductBlockFromDate As Date
    Private FProductBlockMessage As String
    ''' <summary>
    ''' This field and FProductIsExpired are never copied by RefreshData, so they stay at
    ''' Date.MinValue and False until their setters assign them.
    ''' </summary>
    Private FProductExpiryDate As Date
    Private FProductIsExpired As Boolean

    ''' <summary>
    ''' The service provider fields and FEldeNixWebSite are all copied by RefreshData; before the
    ''' first refresh these strings are Nothing rather than empty.
    ''' </summary>
    Private FServiceProviderName As String
    Private FServiceProviderContactPerson As String
    Private FServiceProviderTelephone As String
    Private FServiceProviderFax As String
    Private FServiceProviderEmail As String
    Private FServiceProviderWebSite As String
    Private FEldeNixWebSite As String

    ' Cover Information
    Private FCoverIsSubscribe As Boolean
    ''' <summary>
    ''' All cover fields are copied by RefreshData. FCoverDaysToExpire is stored as its own value
    ''' and nothing here derives it from FCoverExpiryDate, so changing one through a setter leaves
    ''' the other as it was.
    ''' </summary>
    Private FCoverSerialKey As String
    Private FCoverActivationDate As Date
    Private FCoverExpiryDate As Date
    Private FCoverDaysToExpire As Integer
    Private FCoverYearVersion As Integer

    ' Business Intelligence
    Private FSmartBizModuleName As String

    ' Country Name
    Private FProductCountryName As String

    ' i-Center
    Private FICenter_Allow_Business_Intelligence As Boolean

    ' POS Integration
    Private FPOS_BUCC_Integration As Boolean
    ''' <summary>
    ''' Of the three integration flags only this one is refreshed from the library; the BUCC and GHL
    ''' flags keep whatever a setter last assigned, or False.
    ''' </summary>
    Private FPOS_CCTV_Integration As Boolean
    Private FPOS_GHL_Integration As Boolean

    ''' <summary>
    ''' Creates the shared copy on the first call. Until RefreshData runs, every field holds its
    ''' type default: Nothing, False, 0 or Date.MinValue. SmartLicenseInfo.IsAnySmartLicenseActive
    ''' is the shown caller that fills it.
    ''' </summary>
    Public Shared Function Instance() As SmartLicenseReader
        If FInstance Is Nothing Then
            FInstance = New SmartLicenseReader
        End If
        Return FInstance
    End Function

    ''' <summary>
    ''' Private so that callers must go through Instance and all of them read and write one shared
    ''' set of values.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Copies values from the given library reader into this copy, field by field. Fields it does
    ''' not list keep their previous values, so a refresh is a partial overwrite. LicenseReader must
    ''' not be Nothing: the With block reads its members directly, and the first read would throw
    ''' before any field changed.
    ''' </summary>
    Public Sub RefreshData(ByVal LicenseReader As BELDEMEX.SmartLicenseReader)
        With LicenseReader
            ' Assignments run top to bottom, so if a library getter throws partway, the fields
            ' already assigned hold new values and the rest keep old ones.
            FProductIsActivate = .ProductIsActivate
            FProductRegisteredToCompanyName = .ProductRegisteredToCompanyName
            FProductRegisteredToCompanyROC = .ProductRegisteredToCompanyROC
            FProductSerialKey = .ProductSerialKey
            FProductActivationDate = .ProductActivationDate
            FProductLicenseType = .ProductLicenseType
            FProductLicenseUserCount = .ProductLicenseUserCount
            FProductIsBlock = .ProductIsBlock
            FProductBlockFromDate = .ProductBlockFromDate
            FProductBlockMessage = .ProductBlockMessage

            FCoverIsSubscribe = .CoverIsSubscribe
            FCoverSerialKey = .CoverSerialKey
            FCoverActivationDate = .CoverActivationDate
            FCoverExpiryDate = .CoverExpiryDate
            FCoverDaysToExpire = .CoverDaysToExpire
            FCoverYearVersion = .CoverYearVersion

            FServiceProviderName = .ServiceProviderName
            FServiceProviderContactPerson = .ServiceProviderContactPerson
            FServiceProviderTelephone = .ServiceProviderTelephone
            FServiceProviderFax = .ServiceProviderFax
            FServiceProviderEmail = .ServiceProviderEmail
            FServiceProviderWebSite = .ServiceProviderWebSite
            FEldeNixWebSite = .EldeNixWebSite

            ' Only the CCTV integration flag is copied here; the other two integration flags,
            ' country, module name and expiry fields are left untouched.
            FPOS_CCTV_Integration = .POS_CCTV_Integration
        End With
    End Sub

    ' AC License Information Properties
    Public Property AcLicenseModuleHID() As String
        Get
            ' RefreshData never sets this, so it returns Nothing until some caller assigns it.
            Return FAcLicenseModuleHID
        End Get
        Set(ByVal Value As String)
            FAcLicenseModuleHID = Value
        End Set
    End Property
    Public Property ProductIsActivate() As Boolean
        Get
            ' Setting this changes only the shared copy; the next RefreshData overwrites it with
            ' the library's value.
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
            ' Stored as given with no range check, so 0 or a negative count passes through
            ' unchanged.
            Return FProductLicenseUserCount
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
    Public Property ProductExpiryDate() As Date
        Get
            ' Setting this does not update ProductIsExpired; the two are independent fields, and
            ' neither is refreshed from the library.
            Return FProductExpiryDate
        End Get
        Set(ByVal Value As Date)
            FProductExpiryDate = Value
        End Set
    End Property
    Public Property ProductIsExpired() As Boolean
        Get
            ' Not computed from ProductExpiryDate or the current date; it returns only the last
            ' assigned value, or False.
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

    ' Cover Information Properties
    Public Property CoverIsSubscribe() As Boolean
        Get
            Return FCoverIsSubscribe
        End Get
        Set(ByVal Value As Boolean)
            FCoverIsSubscribe = Value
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
    Public Property CoverDaysToExpire() As Integer
        Get
            ' Returns the value captured at the last refresh or setter call; it does not count
            ' down as days pass.
            Return FCoverDaysToExpire
        End Get
        Set(ByVal Value As Integer)
            FCoverDaysToExpire = Value
        End Set
    End Property
    Public Property CoverYearVersion() As Integer
        Get
            Return FCoverYearVersion
        End Get
        Set(ByVal Value As Integer)
            FCoverYearVersion = Value
        End Set
    End Property

    ' Business Intelligence
    Public Property SmartBizModuleName() As String
        Get
            ' Holds only what a caller assigns; RefreshData never touches it.
            Return FSmartBizModuleName
        End Get
        Set(ByVal Value As String)
            FSmartBizModuleName = Value
        End Set
    End Property

    ' Country Name
    Public Property ProductCountryName() As String
        Get
            ' Like SmartBizModuleName, this is set only through its setter, so it is Nothing until
            ' assigned.
            Return FProductCountryName
        End Get
        Set(ByVal Value As String)
            FProductCountryName = Value
        End Set
    End Property

    ' i-Center
    Public Property ICenter_Allow_Business_Intelligence() As Boolean
        Get
            ' Set only through its setter; a refresh leaves it at its last value, or False.
            Return FICenter_Allow_Business_Intelligence
        End Get
        Set(ByVal Value As Boolean)
            FICenter_Allow_Business_Intelligence = Value
        End Set
    End Property

    ' POS Integration
    Public Property POS_BUCC_Integration() As Boolean
        Get
            ' Never refreshed from the library, so it reads False until a caller sets it.
            Return FPOS_BUCC_Integration
        End Get
        Set(ByVal Value As Boolean)
            FPOS_BUCC_Integration = Value
        End Set
    End Property

    Public Property POS_CCTV_Integration() As Boolean
        Get
            ' Unlike its two neighbours, this flag is overwritten by every RefreshData call.
            Return FPOS_CCTV_Integration
        End Get
        Set(ByVal Value As Boolean)
            FPOS_CCTV_Integration = Value
        End Set
    End Property

    Public Property POS_GHL_Integration() As Boolean
        Get
            ' Never refreshed from the library, so it reads False until a caller sets it.
            Return FPOS_GHL_Integration
        End Get
        Set(ByVal Value As Boolean)
            FPOS_GHL_Integration = Value
        End Set
    End Property

End Class
