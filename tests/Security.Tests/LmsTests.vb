Imports System.IO
Imports System.Data.SqlClient
Imports Microsoft.Win32

''' <summary>002_LMS. KeyCheck's native DLL can't load here, so the key check refuses and each job runs its
''' not-registered path. Paths such as C:\LMS\Request\x.txt are plain names in the working folder, so each
''' test runs in a fresh one.</summary>
Public Class LmsTests
    Implements IDisposable

    ' The licence request database of LicenseConstants.cStrSQLConnection: the SQL Server stand-in.
    Private Const RequestDb As String = "Data Source=127.0.0.1;Initial Catalog=LMS;User ID=lms;Password=lms"
    ''' <summary>
    ''' The initializer runs before the body of Sub New, so this holds the directory from before the
    ''' test's temporary folder is made current, and Dispose puts it back.
    ''' </summary>
    Private ReadOnly oldDir As String = Environment.CurrentDirectory

    Public Sub New()
        ' xUnit builds a new instance for each test, so every test starts in its own empty random
        ' folder under the temp path, and files one test writes are never seen by another.
        Environment.CurrentDirectory = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The folder is read while it is still current; Delete with True removes it and everything
        ' the test wrote below it.
        Dim dir As String = Environment.CurrentDirectory
        Environment.CurrentDirectory = oldDir
        Directory.Delete(dir, True)
    End Sub

    ''' <summary>The error every KeyCheck call ends with here.</summary>
    Private Shared Function KeyError() As String
        ' The expected text is taken from a real failing call rather than written out, and the
        ' Contains check only confirms that it is the EKC error.
        Dim kc As New LMS.KeyCheck()
        kc.OpenKeySrv(0)
        Assert.Contains("EKC", kc.ErrStr)
        Return kc.ErrStr
    End Function

    ''' <summary>Answers the first window of type T by typing into its fields and clicking its buttons, in order.</summary>
    Private Shared Function Answer(Of T As Form)(fields As String(), ParamArray buttons As String()) As Func(Of Form, Boolean)
        ' The closure keeps done between calls, so the fill and clicks are queued for the first T
        ' window only; later T windows still get True, but nothing is done to them.
        Dim done As Boolean = False
        Return Function(f As Form)
                   If Not TypeOf f Is T Then Return False
                   If Not done Then
                       done = True
                       ' BeginInvoke queues the work on the form's message loop, so it runs after
                       ' this callback has returned and while the window is on screen.
                       f.BeginInvoke(Sub()
                                         Fill(f, fields)
                                         For Each b As String In buttons
                                             Click(f, b)
                                         Next
                                     End Sub)
                   End If
                   Return True
               End Function
    End Function

    Private Shared Sub Fill(f As Form, fields As String())
        ' fields holds name/text pairs: even indexes are control names and odd ones their texts.
        ' An odd length throws at fields(i + 1), and a name that matches no control throws at (0).
        ' The True argument also searches nested containers.
        For i As Integer = 0 To fields.Length - 1 Step 2
            f.Controls.Find(fields(i), True)(0).Text = fields(i + 1)
        Next
    End Sub

    Private Shared Sub Click(f As Form, button As String)
        ' The cast throws if the first control with this name is not a Button.
        CType(f.Controls.Find(button, True)(0), Button).PerformClick()
    End Sub

    ''' <summary>
    ''' These are name/text pairs for Fill. S1 and D1 later give the file name S1_D1.txt, and the
    ''' empty-field test drops the last pair, DealerContact.
    ''' </summary>
    Private Shared ReadOnly RequestFields As String() = {"CompanyName", "ACME", "RocNumber", "R1", "Address1", "A1",
        "Telephone", "T1", "Contact", "C1", "SerialNumber", "S1", "DealerCompany", "D1", "DealerContact", "DC1"}

    ''' <summary>
    ''' RunRequest sets this from the form's StatusLabel after its dialogs have finished. Because it
    ''' is Shared, it keeps the value from the most recent RunRequest.
    ''' </summary>
    Private Shared lastStatus As String

    ''' <summary>Opens LMS FormRequest, fills fields and clicks button; returns the message texts.</summary>
    Private Shared Function RunRequest(fields As String(), button As String, Optional boxAnswer As DialogResult = DialogResult.OK) As List(Of String)
        Dim form As New LMS.FormRequest(0)
        ' The label is found before the form is shown and is read only after RunDialogs returns,
        ' before the form is disposed.
        Dim status As Control = form.Controls.Find("StatusLabel", True)(0)
        RunDialogs(Sub()
                       form.Show()
                       ' DoEvents handles the messages queued by Show before any field is typed
                       ' in.
                       Application.DoEvents()
                       Fill(form, fields)
                       Click(form, button)
                   End Sub, boxAnswer:=boxAnswer)
        lastStatus = status.Text
        form.Dispose()
        ' ToList copies Messages as it stands when the dialogs have finished.
        Return Messages.ToList()
    End Function

    Private Shared Sub ExecRequestDb(db As String, ParamArray sql As String())
        ' The server and login come from RequestDb and only the catalog changes, so "master" can
        ' be used to create the LMS database itself.
        Dim cs As New SqlConnectionStringBuilder(RequestDb) With {.InitialCatalog = db}
        Using cn As New SqlConnection(cs.ConnectionString)
            cn.Open()
            ' Each statement runs as its own command on one open connection. The first statement
            ' that fails throws a SqlException, and the statements after it do not run.
            For Each s As String In sql
                Using cmd As New SqlCommand(s, cn)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    ''' <summary>The request tables that Activate reads (columns from FormRequest's SQL), holding rows.</summary>
    Private Shared Sub MakeRequestDb(ParamArray rows As String())
        ' Each entry is "database:statement". CREATE fails when LMS exists and each DROP fails
        ' when its table is missing; both SqlExceptions are swallowed, so every test starts with
        ' an LMS database that has none of the three tables.
        For Each s As String In {"master:CREATE DATABASE LMS", "LMS:DROP TABLE Security", "LMS:DROP TABLE LicRequest", "LMS:DROP TABLE LicenseActivate"}
            Try
                ExecRequestDb(s.Split(":"c)(0), s.Split(":"c)(1))
            Catch ex As SqlException ' it exists / it doesn't
            End Try
        Next
        ' LicRequest and LicenseActivate share these columns, and LicRequest adds CompanyCode in
        ' front.
        Const details As String = "RegID VARCHAR(140), ComName VARCHAR(100), RocNo VARCHAR(50), Add1 VARCHAR(100), Add2 VARCHAR(100), Add3 VARCHAR(100), Add4 VARCHAR(100), Tel VARCHAR(50), Fax VARCHAR(50), Email VARCHAR(100), Website VARCHAR(100), Name VARCHAR(100), Nature VARCHAR(100), DealerCode VARCHAR(50), DealerCmpName VARCHAR(100), DealerName VARCHAR(100), HardLockID VARCHAR(140), ActivationStatus VARCHAR(20), LicKey VARCHAR(140)"
        ExecRequestDb("LMS", "CREATE TABLE Security (CompanyCode VARCHAR(20), SecurityCode VARCHAR(20), UserID VARCHAR(50), Password VARCHAR(50))",
                      "CREATE TABLE LicRequest (CompanyCode VARCHAR(20), " & details & ")",
                      "CREATE TABLE LicenseActivate (SecurityCode VARCHAR(20), UserID VARCHAR(50), CompanyName VARCHAR(100), HardLockStatus VARCHAR(20), UsedStatus VARCHAR(20), " & details & ")")
        ' The seed rows run only after all three tables exist. With no rows, the connection is
        ' opened and closed without running anything.
        ExecRequestDb("LMS", rows)
    End Sub

#Region "CheckLicense"

    <Fact>
    Public Sub CheckLicense_Queries_GiveNotRegisteredAnswersAndShowKeyError()
        Dim lic As New LMS.CheckLicense()
        Dim answers As New List(Of Object)
        RunDialogs(Sub()
                       answers.Add(lic.VerifyKey())
                       answers.Add(lic.GetModuleNumber())
                       answers.Add(lic.HasAnyModule())
                       answers.Add(lic.HasReportingModule())
                       answers.Add(lic.HasExtendedData())
                   End Sub)
        ' A key refusal gives 0 from the two number queries and False from the three Has queries,
        ' and each of the five calls shows the key error once.
        Assert.Equal(New Object() {0, 0, False, False, False}, answers)
        Assert.Equal(Enumerable.Repeat(KeyError(), 5), Messages)
    End Sub

    <Fact>
    Public Sub CheckLicense_KeyDataFields_AreEmptyWithoutKey()
        Dim lic As New LMS.CheckLicense()
        ' The starting values are Nothing and -1, so a call that never ran would fail the checks
        ' for "" and 0.
        Dim fields As String = Nothing, number As Integer = -1
        RunDialogs(Sub()
                       fields = lic.GetKeyPrefix() & lic.GetKeyDigit() & lic.GetKeySegment() & lic.GetCheckDigit()
                       number = lic.GetKeyNumber()
                   End Sub)
        Assert.Equal("", fields)
        Assert.Equal(0, number)
        ' Unlike the queries above, these getters show no message box while the key is refused.
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub ShowActivationForm_KeyIsRefusedWithKeyError()
        Dim lic As New LMS.CheckLicense()
        ' Activate is clicked until its refusal has been answered, then Close.
        RunDialogs(Sub() lic.ShowActivationForm(),
                   Function(f)
                       If Not TypeOf f Is LMS.FormActivation Then Return False
                       ' A count above 1 means the refusal after Activate has already been shown,
                       ' so this callback closes the window. With fewer messages it types a key
                       ' and clicks Activate.
                       Dim refused As Boolean = Messages.Count > 1
                       f.BeginInvoke(Sub()
                                         ' In a single-line If, both the Click and the Return
                                         ' belong to the If, so the fill and Activate below are
                                         ' skipped once the window is refused.
                                         If refused Then Click(f, "buttonClose") : Return
                                         Fill(f, {"textBoxLicKey", "ABCD-EFGH-1234"})
                                         Click(f, "buttonActivate")
                                     End Sub)
                       Return True
                   End Function)
        Assert.Equal({KeyError(), KeyError()}, Messages)
    End Sub

    <Fact>
    Public Sub ActivateAndGetModule_ReturnsZeroAfterDialog()
        Dim lic As New LMS.CheckLicense()
        Dim shown As Boolean = False, result As Integer = -1
        RunDialogs(Sub() result = lic.ActivateAndGetModule(),
                   Function(f)
                       ' The callback only records that the activation window appeared; because it
                       ' returns False, it handles no window itself.
                       shown = shown OrElse TypeOf f Is LMS.FormActivation
                       Return False
                   End Function)
        Assert.True(shown)
        Assert.Equal(0, result)
        ' ActivateAndGetModule shows the key error three times in all and still returns 0.
        Assert.Equal(Enumerable.Repeat(KeyError(), 3), Messages)
    End Sub

    <Fact>
    Public Sub ShowDestructionForm_SaysNotRegistered()
        Dim lic As New LMS.CheckLicense()
        RunDialogs(Sub() lic.ShowDestructionForm())
        Assert.Equal({KeyError(), "Not Registered"}, Messages)
    End Sub

    <Fact>
    Public Sub TryRemakeLicense_ReportsFailureAndKeepsSavedKeys()
        ' On this platform the path is a plain file name in the test's folder. It must still exist
        ' after the failed remake.
        File.WriteAllText("C:\LMS\LicKey.txt", "KEY1")
        Dim lic As New LMS.CheckLicense()
        Dim result As Boolean = True
        RunDialogs(Sub() result = lic.TryRemakeLicense())
        Assert.False(result)
        Assert.Equal({KeyError(), KeyError()}, Messages)
        Assert.True(File.Exists("C:\LMS\LicKey.txt"))
    End Sub

    <Fact>
    Public Sub RecordLicenseCheck_WritesNothingWhileNotRegistered()
        Dim lic As New LMS.CheckLicense()
        RunDialogs(Sub()
                       lic.SetCompanyDetails("ACME", "R1", "A1", "A2", "A3", "A4", "T1", "F1", "E1", "C1")
                       lic.RecordLicenseCheck()
                   End Sub)
        Assert.Empty(Messages)
        ' OpenSubKey returns Nothing for a missing key, so this proves that RecordLicenseCheck
        ' created no SOFTWARE\LMS key.
        Assert.Null(Registry.LocalMachine.OpenSubKey("SOFTWARE\LMS"))
    End Sub

#End Region

    <Fact>
    Public Sub FormDestruction_Destroy_ReportsFailureAndWritesNoFile()
        Dim form As New LMS.FormDestruction(New LMS.KeyCheck())
        RunDialogs(Sub() form.ShowDialog(),
                   Answer(Of LMS.FormDestruction)({}, "buttonManualDes", "buttonClose"), DialogResult.Yes)
        Assert.Equal({"Bạn có chắc chắn muốn huỷ bản quyền ?", KeyError()}, Messages)
        Assert.False(Directory.Exists("C:\Windows\Temp\destroy"))
        ' Because Close ended the dialog, its result is Cancel.
        Assert.Equal(DialogResult.Cancel, form.DialogResult)
    End Sub

#Region "FormRequest"

    <Fact>
    Public Sub FormRequest_Generate_WithEmptyRequiredField_AsksToComplete()
        ' Dropping the last pair leaves DealerContact empty, so the required-field check stops
        ' generation.
        Dim fields As String() = RequestFields.Take(RequestFields.Length - 2).ToArray()
        Assert.Equal({KeyError(), "Please complete all required fileds."}, RunRequest(fields, "btnGenFile"))
        Assert.False(Directory.Exists("C:\LMS\Request"))
    End Sub

    <Fact>
    Public Sub FormRequest_Generate_WritesRequestFile()
        ' Answering No to the send question still leaves the file written. Fields never typed
        ' appear with nothing after " : ".
        Dim shown As List(Of String) = RunRequest(RequestFields.Concat({"Address2", "A2", "Email", "E@X"}).ToArray(), "btnGenFile", DialogResult.No)
        Assert.Equal({KeyError(), "Do you want to send the request?"}, shown)
        ' The file name is made from the serial number S1 and the dealer company D1.
        Dim lines As String() = File.ReadAllLines("C:\LMS\Request\S1_D1.txt")
        Assert.Equal({"Registration ID : ", "Company Name : ACME", "ROC No : R1", "Address 1 : A1", "Address 2 : A2",
                      "Address 3 : ", "Address 4 : ", "Telephone : T1", "Fax : ", "Email : E@X", "Website : ",
                      "Contact : C1", "Business Nature : ", "Serial No : S1", "Dealer Company : D1",
                      "Dealer Contact : DC1", "Hard Lock ID : "}, lines)
    End Sub

    <Fact>
    Public Sub FormRequest_Activate_UnknownSecurityCode_IsInvalid()
        MakeRequestDb("INSERT INTO Security VALUES ('C1', 'GOOD', 'U1', 'P1')", "INSERT INTO LicRequest (CompanyCode, RegID, ComName) VALUES ('C1', 'REG1', 'ACME')")
        ' BAD matches no SecurityCode row, so the login is refused before any activation lookup.
        Dim shown As List(Of String) = RunRequest(RequestFields.Concat({"SecurityCode", "BAD"}).ToArray(), "btnActivate")
        Assert.Equal({KeyError(), "Invalid Login Code. Please Try Again"}, shown)
    End Sub

    <Fact>
    Public Sub FormRequest_Activate_KnownCodeWithoutActivation_IsReported()
        MakeRequestDb("INSERT INTO Security VALUES ('C1', 'GOOD', 'U1', 'P1')", "INSERT INTO LicRequest (CompanyCode, RegID, ComName) VALUES ('C1', 'REG1', 'ACME')")
        ' GOOD passes the login, but LicenseActivate has no row, so the licence code is reported
        ' as missing.
        Dim shown As List(Of String) = RunRequest(RequestFields.Concat({"SecurityCode", "GOOD"}).ToArray(), "btnActivate")
        Assert.Equal({KeyError(), "This License Code Not Exists"}, shown)
    End Sub

    <Fact>
    Public Sub FormRequest_Activate_OneMatchingActivation_WritesRowsAndWaitsForApproval()
        ' The seeded LicenseActivate row has SecurityCode GOOD and RegID S1, and S1 is the serial
        ' number typed on the form.
        MakeRequestDb("INSERT INTO Security VALUES ('C1', 'GOOD', 'U1', 'P1')",
                      "INSERT INTO LicRequest (CompanyCode, RegID, ComName, DealerCode) VALUES ('C1', 'REG1', 'OLD', 'S1')",
                      "INSERT INTO LicenseActivate (SecurityCode, RegID, CompanyName) VALUES ('GOOD', 'S1', 'ACME')")
        Dim shown As List(Of String) = RunRequest(RequestFields.Concat({"SecurityCode", "GOOD"}).ToArray(), "btnActivate")
        ' The key error may show more than once, and Distinct checks that no other message
        ' appeared; the outcome appears only in the status label.
        Assert.Equal({KeyError()}, shown.Distinct())
        Assert.Equal("Request not approval !", lastStatus)
        Using cn As New SqlConnection(RequestDb)
            cn.Open()
            Dim written As New DataTable()
            ' The seeded row has a SecurityCode, so IS NULL picks only the row that the form
            ' wrote.
            Call New SqlDataAdapter("SELECT ComName, DealerCode, HardLockStatus FROM LicenseActivate WHERE SecurityCode IS NULL", cn).Fill(written)
            Assert.Equal({"ACME", "S1", "ACTIVATE"}, Assert.Single(written.Rows.Cast(Of DataRow)()).ItemArray)
            Dim request As New DataTable()
            Call New SqlDataAdapter("SELECT ComName, ActivationStatus FROM LicRequest", cn).Fill(request)
            ' Single proves that the existing LicRequest row was updated to ACME with status
            ' REQUEST rather than a second row being added.
            Assert.Equal({"ACME", "REQUEST"}, Assert.Single(request.Rows.Cast(Of DataRow)()).ItemArray)
        End Using
    End Sub

#End Region

    <Fact>
    Public Sub MyLibrary_MarksAndChecksRequiredFields()
        Dim page As New Form()
        Dim top As New TextBox With {.Text = "x"}      ' no Tag, like the panel below
        Dim box As New GroupBox()
        Dim required As New TextBox With {.Tag = "Required"}
        Dim other As New TextBox With {.Tag = ""}
        box.Controls.AddRange({required, other})
        Dim panel As New Panel()
        Dim inPanel As New TextBox With {.Tag = "Required", .Text = "z"}
        panel.Controls.Add(inPanel)
        page.Controls.AddRange({top, box, panel})
        Dim helper As New LMS.MyLibrary()

        helper.SetTextBoxBackColor(page, Color.Yellow)
        Assert.Equal(Color.Yellow, required.BackColor)
        ' Only the TextBox whose Tag is "Required" inside the GroupBox is coloured, while one
        ' whose Tag is "" keeps its colour.
        Assert.NotEqual(Color.Yellow, other.BackColor)
        Assert.NotEqual(Color.Yellow, inPanel.BackColor)     ' the panel itself is not tagged "Required"

        Dim filled As New List(Of Boolean)
        RunDialogs(Sub()
                       filled.Add(helper.IsAllFillUp(page))
                       required.Text = "y"
                       filled.Add(helper.IsAllFillUp(page))
                       top.Text = ""
                       filled.Add(helper.IsAllFillUp(page))
                   End Sub)
        ' The results are False while the required box is empty and True once it is filled.
        ' Clearing top, which has no Tag, gives False again, so untagged boxes at the top level
        ' are checked too.
        Assert.Equal({False, True, False}, filled)
        ' Each False result shows the prompt once, which gives two messages.
        Assert.Equal(Enumerable.Repeat("Please complete all required fileds.", 2), Messages)
        page.Dispose()
    End Sub
End Class
