' Wraps a KeyCheck license object: each public check first calls VerifyKey, which opens the key
' service, loads the license and, when the system changed or the license is unregistered, rebuilds
' it and re-imports lines from the KEYPATH file. Module queries test bit flags in
' KeyCheck.Modules, and key fields are cut from the first 16 characters of key data.
' RecordLicenseCheck uses company details stored earlier by SetCompanyDetails, checks date notices
' in the local LMS database and the registry, and inserts at most one record per day into
' LMS.InsertedData. The last upload date is kept in the registry.
Imports Microsoft.Win32
Imports System.IO
Imports System.Net
Imports System.Windows.Forms

Public Class CheckLicense

    ''' <summary>
    ''' Ten KEY/VALUE pairs kept as raw numbers. InitHashTableArr combines each KEYn with KEY_XOR
    ''' and each VALUEn with VALUE_XOR. Every constant and both XOR operands are below 65536, so the
    ''' XOR result also fits and the UInt16 conversion cannot overflow.
    ''' </summary>
    Public Const KEY1 = 19291
    Public Const VALUE1 = 47514
    Public Const KEY2 = 32257
    Public Const VALUE2 = 65329
    Public Const KEY3 = 14085
    Public Const VALUE3 = 41002
    Public Const KEY4 = 34575
    Public Const VALUE4 = 40741
    Public Const KEY5 = 17163
    Public Const VALUE5 = 49168
    Public Const KEY6 = 24107
    Public Const VALUE6 = 3832
    Public Const KEY7 = 40903
    Public Const VALUE7 = 46115
    Public Const KEY8 = 27215
    Public Const VALUE8 = 37268
    Public Const KEY9 = 23364
    Public Const VALUE9 = 13985
    Public Const KEY10 = 7535
    Public Const VALUE10 = 22001
    Public Const KEY_XOR = 21930
    Public Const VALUE_XOR = 43605

    ''' <summary>
    ''' Ten entries each, indexes 0 to 9, filled from KEY1..KEY10 and VALUE1..VALUE10 in order by
    ''' InitHashTableArr.
    ''' </summary>
    Private hash_table_arr1(9) As UInt16
    Private hash_table_arr2(9) As UInt16

    Private harddisk As Long
    Private timet As UInt16
    ''' <summary>
    ''' The upd_ fields start as Nothing and are only set by SetCompanyDetails. MigrateOldLicense
    ''' calls Replace on every one of them, so it throws and skips the insert unless
    ''' SetCompanyDetails ran first.
    ''' </summary>
    Private upd_CompanyName As String
    Private upd_CompanyRoc As String
    Private upd_Add1 As String
    Private upd_Add2 As String
    Private upd_Add3 As String
    Private upd_Add4 As String
    Private upd_Telephone As String
    Private upd_Fax As String
    Private upd_Email As String
    Private upd_ContactPersons As String

    Public iProduct As Integer
    Public sProductCode As String
    Public sProductKey As String

    Private bOK As Boolean
    Friend _keyCheck As KeyCheck

    '' Database connection ''
    Private updconnection As New SqlClient.SqlConnection

    ''' <summary>
    ''' Builds the KeyCheck before anything else, because every later method dereferences _keyCheck.
    ''' </summary>
    Public Sub New()
        _keyCheck = New KeyCheck(1748181651, 1, 0, 0, "SUN & STAR", "")
        Call InitHashTableArr()
        Dim intFreeSpace As Long
        Dim objDrive As System.IO.DriveInfo = New System.IO.DriveInfo(System.IO.Path.GetPathRoot(System.IO.Path.GetFullPath("C:\")))
        intFreeSpace = objDrive.TotalFreeSpace
        Dim intTotal As Long = objDrive.TotalSize
        ' Free space as a whole percentage, keeping only its last digit. The "/" operator gives a
        ' Double, so 250 GB free of 1000 GB gives 25 Mod 10 = 5.
        harddisk = ((intFreeSpace * 100) / intTotal) Mod 10
    End Sub

    ''' <summary>
    ''' Replaces the current KeyCheck with a new one built from the same arguments as the
    ''' constructor, discarding any loaded license state.
    ''' </summary>
    Public Sub CreateKc()
        _keyCheck = New KeyCheck(1748181651, 1, 0, 0, "SUN & STAR", "")
    End Sub

    Public Sub InitHashTableArr()
        hash_table_arr1(0) = CType(KEY1 Xor KEY_XOR, UInt16)
        hash_table_arr1(1) = CType(KEY2 Xor KEY_XOR, UInt16)
        hash_table_arr1(2) = CType(KEY3 Xor KEY_XOR, UInt16)
        hash_table_arr1(3) = CType(KEY4 Xor KEY_XOR, UInt16)
        hash_table_arr1(4) = CType(KEY5 Xor KEY_XOR, UInt16)
        hash_table_arr1(5) = CType(KEY6 Xor KEY_XOR, UInt16)
        hash_table_arr1(6) = CType(KEY7 Xor KEY_XOR, UInt16)
        hash_table_arr1(7) = CType(KEY8 Xor KEY_XOR, UInt16)
        hash_table_arr1(8) = CType(KEY9 Xor KEY_XOR, UInt16)
        hash_table_arr1(9) = CType(KEY10 Xor KEY_XOR, UInt16)

        hash_table_arr2(0) = CType(VALUE1 Xor VALUE_XOR, UInt16)
        hash_table_arr2(1) = CType(VALUE2 Xor VALUE_XOR, UInt16)
        hash_table_arr2(2) = CType(VALUE3 Xor VALUE_XOR, UInt16)
        hash_table_arr2(3) = CType(VALUE4 Xor VALUE_XOR, UInt16)
        hash_table_arr2(4) = CType(VALUE5 Xor VALUE_XOR, UInt16)
        hash_table_arr2(5) = CType(VALUE6 Xor VALUE_XOR, UInt16)
        hash_table_arr2(6) = CType(VALUE7 Xor VALUE_XOR, UInt16)
        hash_table_arr2(7) = CType(VALUE8 Xor VALUE_XOR, UInt16)
        hash_table_arr2(8) = CType(VALUE9 Xor VALUE_XOR, UInt16)
        hash_table_arr2(9) = CType(VALUE10 Xor VALUE_XOR, UInt16)
    End Sub

    ''' <summary>
    ''' Returns True only when RemakeLicense succeeds. It then deletes the KEYPATH file, so
    ''' InitKeyFromBeformigration will no longer re-import its lines. On failure it shows KeyCheck's
    ''' error text.
    ''' </summary>
    Public Function TryRemakeLicense() As Boolean
        Call VerifyKey()
        If _keyCheck.RemakeLicense(0) Then
            Call DeleteFileIfExists(KEYPATH)
            TryRemakeLicense = True
        Else
            MessageBox.Show(_keyCheck.ErrStr, "License", MessageBoxButtons.OK, MessageBoxIcon.Error)
            TryRemakeLicense = False
        End If
    End Function

    Public Sub ShowActivationForm()
        Dim activation As FormActivation
        Call VerifyKey()
        activation = New FormActivation(_keyCheck)
        activation.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opening the key service must succeed before InitLicKey is tried. An errSystemChange failure,
    ''' or a loaded but unregistered license, triggers InitKeyFromBeformigration. The function
    ''' always yields 0, and every caller in this class ignores the result.
    ''' </summary>
    Public Function VerifyKey() As Integer
        If Not _keyCheck.OpenKeySrv(0) Then
            MessageBox.Show(_keyCheck.ErrStr, "License", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return 0
        End If

        If Not _keyCheck.InitLicKey() Then
            If _keyCheck.ErrType = KeyCheck.TErrType.errSystemChange Then
                Call InitKeyFromBeformigration()
            End If
            Return 0
        End If

        If Not _keyCheck.IsRegistered() Then
            Call InitKeyFromBeformigration()
        End If

    End Function

    ''' <summary>
    ''' Rebuilds the license, then passes each line of the KEYPATH file, in file order, to
    ''' PutLicKey. Nothing is imported when the file is absent.
    ''' </summary>
    Private Sub InitKeyFromBeformigration()
        _keyCheck.RemakeLicense(0)
        If File.Exists(KEYPATH) Then
            Dim str As StreamReader
            Dim s1 As String
            str = File.OpenText(KEYPATH)
            s1 = str.ReadLine()
            While Not s1 Is Nothing
                _keyCheck.PutLicKey(s1)
                s1 = str.ReadLine()
            End While
            _keyCheck.PutLicKey(s1)
            str.Close()
        End If
    End Sub

    ''' <summary>
    ''' Only a registered license opens the destruction dialog. Otherwise the user is told it is not
    ''' registered.
    ''' </summary>
    Public Sub ShowDestructionForm()
        Call VerifyKey()
        If _keyCheck.IsRegistered() Then
            Dim destruct As FormDestruction
            destruct = New FormDestruction(_keyCheck)
            destruct.ShowDialog()
        Else
            MessageBox.Show("Not Registered", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' The Get* field readers each re-read the first 16 characters of key data. For key data
    ''' "AB-5-XYZ-9-042" they return "AB", "5", "XYZ", "9" and 42. Each returns empty when the data
    ''' is shorter than its length test requires.
    ''' </summary>
    Public Function GetKeyPrefix() As String
        Dim value As String
        value = ReadKeyData()
        If value.Length > 2 Then
            GetKeyPrefix = value.Substring(0, 2)
        Else
            GetKeyPrefix = String.Empty
        End If
    End Function

    Public Function GetKeyDigit() As String
        Dim value As String
        value = ReadKeyData()
        If value.Length > 4 Then
            GetKeyDigit = value.Substring(3, 1)
        Else
            GetKeyDigit = String.Empty
        End If
    End Function

    Public Function GetKeySegment() As String
        Dim value As String
        value = ReadKeyData()
        If value.Length > 8 Then
            GetKeySegment = value.Substring(5, 3)
        Else
            GetKeySegment = String.Empty
        End If
    End Function

    Public Function GetCheckDigit() As String
        Dim value As String
        value = ReadKeyData()
        If value.Length > 10 Then
            GetCheckDigit = value.Substring(9, 1)
        Else
            GetCheckDigit = String.Empty
        End If
    End Function

    ''' <summary>
    ''' With exactly 13 characters, the length test passes but Substring(11, 3) throws. The Catch
    ''' then yields 0, as does non-numeric text.
    ''' </summary>
    Public Function GetKeyNumber() As Integer
        Dim value As String
        Dim d As Integer
        value = ReadKeyData()
        If value.Length > 12 Then
            Try
                d = CInt(value.Substring(11, 3))
            Catch ex As Exception
                d = 0
            End Try
            Return d
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' When no module bit is set, shows the activation dialog. If the license is still unregistered
    ''' after that, it reports any GetKeyProperties error and returns 0. After a successful
    ''' SetKeyValue with code "IIS", it returns the 1-based position of the lowest set bit among 1
    ''' to 32. For example, Modules = 12 (4 + 8) returns 3. Bit 64 is not counted, and no set bit
    ''' returns 0.
    ''' </summary>
    Public Function ActivateAndGetModule() As Integer
        Dim act As FormActivation
        Call VerifyKey()
        If Not HasAnyModule() Then
            act = New FormActivation(_keyCheck)
            act.ShowDialog()

            If Not _keyCheck.IsRegistered() Then
                If Not _keyCheck.GetKeyProperties() Then
                    MessageBox.Show(_keyCheck.ErrStr, "License", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                Exit Function
            End If
        End If

        _keyCheck.KeyValueCode = "IIS"
        If Not _keyCheck.SetKeyValue() Then
            MessageBox.Show(_keyCheck.ErrStr, "License", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function
        Else
            If (_keyCheck.Modules And 1) Then
                Return 1
            End If
            If (_keyCheck.Modules And 2) Then
                Return 2
            End If
            If (_keyCheck.Modules And 4) Then
                Return 3
            End If
            If (_keyCheck.Modules And 8) Then
                Return 4
            End If
            If (_keyCheck.Modules And 16) Then
                Return 5
            End If
            If (_keyCheck.Modules And 32) Then
                Return 6
            End If
        End If
    End Function

    Private Sub AddRecordProc(ByVal c As Integer, ByVal freeCapacity As Integer, ByVal d As String)

    End Sub

    ''' <summary>
    ''' True when the license is registered and any of bits 1, 2, 4, 8, 16 or 32 is set. The
    ''' reporting bit 64 is checked separately by HasReportingModule.
    ''' </summary>
    Public Function HasAnyModule() As Boolean
        Call VerifyKey()
        If _keyCheck.IsRegistered() Then
            If (_keyCheck.Modules And 1) Then Return True
            If (_keyCheck.Modules And 2) Then Return True
            If (_keyCheck.Modules And 4) Then Return True
            If (_keyCheck.Modules And 8) Then Return True
            If (_keyCheck.Modules And 16) Then Return True
            If (_keyCheck.Modules And 32) Then Return True
            Return False
        Else
            Return False
        End If
    End Function

    Public Function HasExtendedData() As Boolean
        Call VerifyKey()
        ' Because And does not short-circuit, GetKeyData runs even when the license is
        ' unregistered.
        If _keyCheck.IsRegistered And _keyCheck.GetKeyData(0, 16).Length > 12 Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function HasReportingModule() As Boolean
        Call VerifyKey()
        If _keyCheck.IsRegistered() Then
            If (_keyCheck.Modules And 64) Then Return True
            Return False
        Else
            Return False
        End If
    End Function

    Public Sub SetCompanyDetails(ByVal companyname As String, ByVal companyroc As String, ByVal Add1 As String, ByVal Add2 As String, ByVal add3 As String, ByVal Add4 As String, ByVal Telephone As String, ByVal Fax As String, ByVal Email As String, ByVal ContactPerson As String)
        upd_CompanyName = companyname
        upd_CompanyRoc = companyroc
        upd_Add1 = Add1
        upd_Add2 = Add2
        upd_Add3 = add3
        upd_Add4 = Add4
        upd_Telephone = Telephone
        upd_Fax = Fax
        upd_Email = Email
        upd_ContactPersons = ContactPerson
    End Sub

    Public Sub RecordLicenseCheck()
        Call MigrateOldLicense()
    End Sub

    ''' <summary>
    ''' Same bit order as ActivateAndGetModule, but without showing the activation dialog or setting
    ''' a key value.
    ''' </summary>
    Public Function GetModuleNumber() As Integer
        Call VerifyKey()
        If _keyCheck.IsRegistered() Then
            If (_keyCheck.Modules And 1) Then
                Return 1
            End If
            If (_keyCheck.Modules And 2) Then
                Return 2
            End If
            If (_keyCheck.Modules And 4) Then
                Return 3
            End If
            If (_keyCheck.Modules And 8) Then
                Return 4
            End If
            If (_keyCheck.Modules And 16) Then
                Return 5
            End If
            If (_keyCheck.Modules And 32) Then
                Return 6
            End If
            Return 0
        Else
            Return 0
        End If
    End Function

    Private Function ReadKeyData() As String
        Dim d As String
        d = _keyCheck.GetKeyData(0, 16)
        Return d
    End Function

    ''' <summary>
    ''' Characters 16 to 31 of key data. MigrateOldLicense reads the same range as the company value
    ''' used to query notices.
    ''' </summary>
    Public Function readData2() As String
        Dim d As String
        d = _keyCheck.GetKeyData(16, 16)
        Return d
    End Function

    ''' <summary>
    ''' The sequence is: read the registration ID in format 15 and in the default format, then check
    ''' database notices and the stored date before any insert. Any exception, such as a Nothing
    ''' upd_ field or a failed connection, only closes the connection. SaveUpdInfoDate is then
    ''' skipped, so the next call tries again.
    ''' </summary>
    Private Sub MigrateOldLicense()
        Dim companyroc As String
        Dim regid As String
        Dim regid2 As String
        Dim strSQL As String
        Dim ipAddress As String
        Dim macAddress As String

        If _keyCheck.IsRegistered Then
            Try
                regid = _keyCheck.RegistrationID
                ' InitLicKey is re-run after each format change so that RegistrationID reflects
                ' that format. The default format is restored last, leaving the license loaded as
                ' before.
                _keyCheck.RegIDFormat = CType(15, KeyCheck.TRegIDFormat)
                _keyCheck.InitLicKey()
                regid2 = _keyCheck.RegistrationID

                _keyCheck.RegIDFormat = KeyCheck.TRegIDFormat.fmtDefault
                _keyCheck.InitLicKey()

                companyroc = _keyCheck.GetKeyData(16, 16)

                Call OpenSqlConnection()
                ' Must run before LoadUpdInfoDate(companyroc), because it writes or deletes the
                ' PreUpdATEDATE value that LoadUpdInfoDate checks.
                Call LMSchkLinkage(companyroc)

                Call LoadUpdInfoDate(companyroc)

                Dim updInfoDate As String
                Dim dateNow As Date
                updInfoDate = LoadUpdInfoDate()
                dateNow = Today

                ' The PreUpdPATH value holds the date of the last successful upload, which limits
                ' the insert to once per day. The comparison uses the current short date format on
                ' both sides.
                If updInfoDate = dateNow.ToShortDateString Then Exit Sub

                upd_CompanyName = upd_CompanyName.Replace("'", String.Empty)
                upd_CompanyRoc = upd_CompanyRoc.Replace("'", String.Empty)
                upd_Add1 = upd_Add1.Replace("'", String.Empty)
                upd_Add2 = upd_Add2.Replace("'", String.Empty)
                upd_Add3 = upd_Add3.Replace("'", String.Empty)
                upd_Add4 = upd_Add4.Replace("'", String.Empty)
                upd_Telephone = upd_Telephone.Replace("'", String.Empty)
                upd_Fax = upd_Fax.Replace("'", String.Empty)
                upd_Email = upd_Email.Replace("'", String.Empty)
                upd_ContactPersons = upd_ContactPersons.Replace("'", String.Empty)

                ' macAddress receives the first IP address of the host, and ipAddress receives the
                ' host name. Both are cut to 20 characters. If the host has no addresses,
                ' GetMacAddress returns Nothing, and Length throws into the Catch.
                macAddress = GetMacAddress(Dns.GetHostName())
                If macAddress.Length > 20 Then macAddress = macAddress.Substring(0, 20)
                ipAddress = Dns.GetHostName()
                If ipAddress.Length > 20 Then ipAddress = ipAddress.Substring(0, 20)

                ' Column1 holds the default-format ID, Columns 2 to 9 the company details,
                ' Column10 key data 16 to 31, and Column11 the format-15 ID. GetStringForSql
                ' quotes every value.
                strSQL = "INSERT INTO LMS.InsertedData(CreatedOn,TableName"
                strSQL = strSQL & ",Column1,Column2,Column3,Column4,Column5,Column6,Column7,Column8,Column9,Column10,Column11"
                strSQL = strSQL & ",IP,MacAddress"

                strSQL = strSQL & ") VALUES (GETDATE(),'Company'," & GetStringForSql(regid) & "," & GetStringForSql(upd_CompanyName) & ","
                strSQL = strSQL & GetStringForSql(upd_CompanyRoc) & "," & GetStringForSql(upd_Add1) & ","
                strSQL = strSQL & GetStringForSql(upd_Add2) & "," & GetStringForSql(upd_Add3) & ","
                strSQL = strSQL & GetStringForSql(upd_Add4) & "," & GetStringForSql(upd_Telephone) & ","
                strSQL = strSQL & GetStringForSql(upd_Fax) & "," & GetStringForSql(upd_Email) & ","
                strSQL = strSQL & GetStringForSql(upd_ContactPersons) & "," & GetStringForSql(companyroc) & ","
                strSQL = strSQL & GetStringForSql(regid2) & ","
                strSQL = strSQL & GetStringForSql(macAddress) & "," & GetStringForSql(ipAddress) & ")"

                Call InsertSqlInstruction(strSQL)

                If updconnection.State = ConnectionState.Open Then
                    updconnection.Close()
                End If

                Call SaveUpdInfoDate()
            Catch ex As Exception
                Try
                    If updconnection.State = ConnectionState.Open Then
                        updconnection.Close()
                    End If
                Catch ex2 As Exception

                End Try
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Closes the shared connection before asking the application to exit. Any error during this is
    ''' ignored.
    ''' </summary>
    Private Sub SubOpenSystem()
        Try
            If updconnection.State = ConnectionState.Open Then
                updconnection.Close()
            End If
            System.Windows.Forms.Application.Exit()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Doubles each single quote and wraps the text in quotes. For example, O'Neil becomes
    ''' 'O''Neil'.
    ''' </summary>
    Private Function GetStringForSql(ByVal S As String) As String
        GetStringForSql = "'" & Replace(S, "'", "''") & "'"
    End Function

    ''' <summary>
    ''' Failures of the insert are swallowed, but the caller still goes on to record today's upload
    ''' date.
    ''' </summary>
    Private Sub InsertSqlInstruction(ByVal strSQL As String)
        Dim cmd As SqlClient.SqlCommand
        cmd = New SqlClient.SqlCommand(strSQL, updconnection)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only opens a connection that is closed. If opening fails, the error is ignored and the next
    ''' command on the connection throws instead.
    ''' </summary>
    Private Sub OpenSqlConnection()
        Try
            If updconnection.State = ConnectionState.Closed Then
                updconnection.ConnectionString = "server=(local);database=LMS"
                updconnection.Open()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The no-argument overload writes today's date under PreUpdPATH as the last upload date. The
    ''' Date overload writes its argument under PreUpdATEDATE. If UPDPATH is missing, OpenSubKey
    ''' returns Nothing and the resulting exception is ignored.
    ''' </summary>
    Private Sub SaveUpdInfoDate()
        Dim key0 As RegistryKey
        Dim key1 As RegistryKey
        Try
            key0 = Registry.LocalMachine.OpenSubKey(UPDPATH, True)
            key1 = key0.CreateSubKey(UserPath)
            key1.SetValue(PreUpdPATH, Today.ToShortDateString())
        Catch ex As Exception

        End Try
    End Sub

    Private Sub SaveUpdInfoDate(ByVal d As Date)
        Dim key0 As RegistryKey
        Dim key1 As RegistryKey
        Try
            key0 = Registry.LocalMachine.OpenSubKey(UPDPATH, True)
            key1 = key0.CreateSubKey(UserPath)
            key1.SetValue(PreUpdATEDATE, d.ToShortDateString)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns empty when the key, the value, or the registry read is unavailable, so the daily
    ''' check in MigrateOldLicense then proceeds.
    ''' </summary>
    Private Function LoadUpdInfoDate() As String
        Dim key1 As RegistryKey = Registry.LocalMachine
        Try
            key1 = Registry.LocalMachine.OpenSubKey(UPDPATH & "\" & UserPath, False)
            If key1 Is Nothing Then
                LoadUpdInfoDate = String.Empty
                Exit Function
            End If

            LoadUpdInfoDate = CStr(key1.GetValue(PreUpdPATH, String.Empty))
        Catch ex As Exception
            LoadUpdInfoDate = String.Empty
        End Try
    End Function

    ''' <summary>
    ''' The argument is not used. A stored PreUpdATEDATE on or before today shows "Invalid system
    ''' date." and exits the application. A later date asks the user to set the clock to it. No
    ''' stored value means no message.
    ''' </summary>
    Private Sub LoadUpdInfoDate(ByVal companyRoc As Object)
        Dim key1 As RegistryKey = Registry.LocalMachine
        Try
            key1 = Registry.LocalMachine.OpenSubKey(UPDPATH & "\" & UserPath, False)
            If key1.GetValue(PreUpdATEDATE) Is Nothing Then Exit Sub
            If CDate(key1.GetValue(PreUpdATEDATE, String.Empty)) <= Today Then
                MsgBox("Invalid system date.", MsgBoxStyle.Critical, "License")
                SubOpenSystem()
                Exit Sub
            Else
                MsgBox("System date as at last login is " + key1.GetValue(PreUpdATEDATE, String.Empty) + ". Please reset your system date to this before opening the system.", MsgBoxStyle.Critical, "License")
                Exit Sub
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' An empty path is skipped without touching the file system.
    ''' </summary>
    Private Sub DeleteFileIfExists(ByVal File As String)
        If File = String.Empty Then Return
        If System.IO.File.Exists(File) Then
            System.IO.File.Delete(File)
        End If
    End Sub

    ''' <summary>
    ''' Returns the first address the host name resolves to, or empty when resolution fails.
    ''' </summary>
    Private Function GetMacAddress(ByVal hostName As String) As String
        Try
            Dim address As IPAddress
            Dim addressList() As IPAddress
            Dim hosts As IPHostEntry
            hosts = Dns.GetHostByName(hostName)
            addressList = hosts.AddressList
            For Each address In addressList
                Return address.ToString()
            Next
        Catch e As Exception
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Only the first Notice row for the company is used. Its text is shown, its Value is saved as
    ''' PreUpdATEDATE, and a Value on or before today exits the application. With no rows, the
    ''' stored PreUpdATEDATE is deleted. If that value is absent, DeleteValue throws and the error
    ''' is ignored.
    ''' </summary>
    Private Sub LMSchkLinkage(ByVal companyroc As String)
        Dim strSQL As String
        Dim adp As SqlClient.SqlDataAdapter
        Dim ds As DataSet
        Dim dr As DataRow
        Dim key As RegistryKey
        Try
            strSQL = "SELECT * FROM LMS.Notice WHERE ATECOMPANY=" & GetStringForSql(companyroc)
            adp = New SqlClient.SqlDataAdapter(strSQL, updconnection)
            ds = New DataSet()

            Call ds.Clear()
            adp.Fill(ds, "Notice")
            adp.Dispose()

            If ds.Tables("Notice").Rows.Count <> 0 Then
                For Each dr In ds.Tables("Notice").Rows
                    MsgBox(dr("Notice").ToString(), MsgBoxStyle.Critical, "License")
                    Call SaveUpdInfoDate(CDate(dr("Value")))
                    If dr("Value") <= Today Then
                        MsgBox("Invalid system date.", MsgBoxStyle.Critical, "License")
                        SubOpenSystem()
                        Exit Sub
                    End If
                    Exit For
                Next
                Exit Sub
            Else
                key = Registry.LocalMachine.OpenSubKey(UPDPATH & "\" & UserPath, True)
                key.DeleteValue(PreUpdATEDATE)
                key.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
