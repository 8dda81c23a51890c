''' <summary>
''' Names shared by CheckLicense and FormRequest: the saved key file, the registry key and values of
''' the daily licence record, and the licence request database with its tables and columns.
''' </summary>
Friend Module LicenseConstants

    ' Saved licence keys, one a line, replayed by InitKeyFromBeformigration.
    Public Const KEYPATH As String = "C:\LMS\LicKey.txt"

    ' HKEY_LOCAL_MACHINE\UPDPATH\UserPath holds the two dates below.
    Public Const UPDPATH As String = "SOFTWARE"
    Public Const UserPath As String = "LMS"
    Public Const PreUpdPATH As String = "UpdInfoDate"
    Public Const PreUpdATEDATE As String = "NoticeDate"

    ' Licence request database (SQL Server).
    Public Const cStrSQLConnection As String = "Data Source=127.0.0.1;Initial Catalog=LMS;User ID=lms;Password=lms"

    ' Request table: one row per dealer serial, approved by filling its key.
    Public Const cDb008 As String = "LicRequest"
    ' Activation table: one row per activation.
    Public Const cDb009 As String = "LicenseActivate"

    Public Const cRegID As String = "RegID"
    Public Const cComName As String = "ComName"
    Public Const cRocNo As String = "RocNo"
    Public Const cAdd1 As String = "Add1"
    Public Const cAdd2 As String = "Add2"
    Public Const cAdd3 As String = "Add3"
    Public Const cAdd4 As String = "Add4"
    Public Const cTel As String = "Tel"
    Public Const cFax As String = "Fax"
    Public Const cEmail As String = "Email"
    Public Const cWebsite As String = "Website"
    Public Const cName As String = "Name"
    Public Const cNature As String = "Nature"
    Public Const cDealerCode As String = "DealerCode"
    Public Const cDealerCmpName As String = "DealerCmpName"
    Public Const cDealerName As String = "DealerName"
    Public Const cHardLockID As String = "HardLockID"
    Public Const cusername As String = "UserID"
    Public Const cHardLockStatus As String = "HardLockStatus"
    Public Const cActivationStatus As String = "ActivationStatus"
    Public Const cKey As String = "LicKey"
    Public Const cUsedstatus As String = "UsedStatus"

    ' Values of the status columns.
    Public Const cused As String = "USED"
    Public Const cReqInfo As String = "REQUEST"

End Module
