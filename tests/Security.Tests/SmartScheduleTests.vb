Imports System.Configuration
Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection
Imports SmartSchedule

''' <summary>SmartSchedule's jobs against the SQL Server stand-in. The start's licence check refuses here, so the
''' tests drive frmMain's own members behind it, on the default frmMain (frmScheduleTask reaches it by that name)
''' with connStr built from My.Settings the way Load builds it. Each test runs in a fresh working folder.</summary>
Public Class SmartScheduleTests
    ''' <summary>
    ''' Both Instance and Static with NonPublic let reflection reach My.* members, private handlers
    ''' and the timer.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic
    Private Const NoLicence As String = "Active Smart product license was not found."
    Private Shared ReadOnly App As Assembly = GetType(frmMain).Assembly
    ''' <summary>
    ''' MySettings.Default is read by reflection, and its string indexer gives each setting by name.
    ''' </summary>
    Private Shared ReadOnly Settings As ApplicationSettingsBase = CType(App.GetType("SmartSchedule.My.MySettings").GetProperty("Default", Flags).GetValue(Nothing), ApplicationSettingsBase)
    Private ReadOnly BackupDir As String
    ''' <summary>
    ''' This is the backup file name a job writes on the day the test runs, for example SalesDB
    ''' followed by today's date as ddMMyyyy.
    ''' </summary>
    Private ReadOnly BackupName As String = "SalesDB" & Today.ToString("ddMMyyyy")
    Private ReadOnly f As frmMain

    Public Sub New()
        ' A GUID-named folder becomes current, and its backup subfolder is where backup jobs are
        ' pointed.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "smartschedule-" & Guid.NewGuid().ToString("N"))
        BackupDir = Path.Combine(dir, "backup")
        Directory.CreateDirectory(BackupDir)
        Directory.SetCurrentDirectory(dir)
        f = NewMain()
        Quietly("Create Database SalesDB", "Drop Table ScheduleTime")     ' it exists / it doesn't
        ' The first call creates ScheduleTime and the second finds it present, so the path for an
        ' existing table also runs before each test.
        f.CheckTable(f.connStr)
        f.CheckTable(f.connStr)
        ' Conn is set before the first RefreshScheduleList, which loads the empty ScheduleTime
        ' into MasterDataSet for Jobs().
        f.Conn = New SqlConnection(f.connStr)
        f.RefreshScheduleList()
    End Sub

    ''' <summary>A new default frmMain with the sLast* values and connStr that Load sets (SQL login).</summary>
    Private Shared Function NewMain() As frmMain
        Dim forms As Object = App.GetType("SmartSchedule.My.MyProject").GetProperty("Forms", Flags).GetValue(Nothing)
        ' Setting the My.Forms property to Nothing disposes the old default instance, and reading
        ' it again creates a new one.
        forms.GetType().GetProperty("frmMain").SetValue(forms, Nothing)
        Dim m As frmMain = CType(forms.GetType().GetProperty("frmMain").GetValue(forms), frmMain)
        ' The timer is disabled before anything else, so scheduled runs cannot fire while a test
        ' is in progress.
        CType(Member(m, "TimerAuto"), Timer).Enabled = False
        m.sLastwTrusted = CStr(Settings("sIsTrusted"))
        m.sLastServerName = CStr(Settings("sServerName"))
        ' The stored values carry an 8-character prefix. For example, "UserNamebob".Substring(8)
        ' gives "bob", as the Config test's saved values show.
        m.sLastUserName = CStr(Settings("sUserName")).Substring(8)
        m.sLastPwd = CStr(Settings("sPwd")).Substring(8)
        m.connStr = "Data Source=" & m.sLastServerName & ";Initial Catalog=Master;Persist Security Info=True;User ID=" & Trim(m.sLastUserName) & ";Password=" & Trim(m.sLastPwd)
        Return m
    End Function

    Private Shared Function Member(o As Object, name As String) As Object
        ' A name that has no property gives Nothing from GetProperty and then a
        ' NullReferenceException.
        Return o.GetType().GetProperty(name, Flags).GetValue(o)
    End Function

    ''' <summary>Calls a private member; an event handler without args gets (Nothing, EventArgs.Empty).</summary>
    Private Shared Sub Invoke(o As Object, name As String, ParamArray args() As Object)
        Dim m As MethodInfo = o.GetType().GetMethod(name, Flags)
        ' Only a two-parameter method called with no arguments gets the (Nothing, EventArgs.Empty)
        ' pair. Exceptions thrown inside come back wrapped in TargetInvocationException.
        If args.Length = 0 AndAlso m.GetParameters().Length = 2 Then args = {Nothing, EventArgs.Empty}
        m.Invoke(o, args)
    End Sub

    Private Shared Function Ctl(w As Form, name As String) As Control
        Return w.Controls.Find(name, True)(0)
    End Function

    Private Shared Sub Tick(w As Form, ParamArray names() As String)
        For Each name In names
            ' Setting Checked to True raises CheckedChanged, as a click would.
            CType(Ctl(w, name), CheckBox).Checked = True
        Next
    End Sub

    ''' <summary>Acts once on the first T shown and closes it if still open; other windows go to inner. The work runs
    ''' from the form's message loop, so the boxes it opens are answered too.</summary>
    Private Shared Function Act(Of T As Form)(work As Action(Of T), Optional inner As Func(Of Form, Boolean) = Nothing) As Func(Of Form, Boolean)
        Dim done As Boolean
        Return Function(w)
                   ' A window that is not a T is passed to inner, and gives False when there is no
                   ' inner.
                   If Not TypeOf w Is T Then Return inner IsNot Nothing AndAlso inner(w)
                   If Not done Then w.BeginInvoke(Sub()
                                                      work(CType(w, T))
                                                      ' Close is called only if work has not already
                                                      ' disposed the window, for example through a button
                                                      ' that closes it.
                                                      If Not w.IsDisposed Then w.Close()
                                                  End Sub)
                   ' done is set on every T, so any T window after the first is claimed without
                   ' being acted on.
                   done = True
                   Return True
               End Function
    End Function

    ''' <summary>Opens frmScheduleTask with frmMain's Add button, lets fill set it, then clicks Save and Close.</summary>
    Private Sub AddTask(fill As Action(Of Form), Optional inner As Func(Of Form, Boolean) = Nothing)
        RunDialogs(Sub() Invoke(f, "btnAdd_Click"),
                   Act(Of frmScheduleTask)(Sub(w)
                                               fill(w)
                                               CType(Ctl(w, "btnSave"), Button).PerformClick()
                                               CType(Ctl(w, "btnClose"), Button).PerformClick()
                                           End Sub, inner))
    End Sub

    ''' <summary>A Monday backup of SalesDB into BackupDir.</summary>
    Private Sub BackupJob(w As Form, ParamArray extra() As String)
        Tick(w, "ChkMon")
        ' Selecting RadioButton2 makes this a backup job, as
        ' AddTask_SavesBackupJobsNumberedFrom1000000 shows in the saved JobFunction.
        CType(Ctl(w, "RadioButton2"), RadioButton).Checked = True
        CType(Ctl(w, "cboDBName"), ComboBox).SelectedItem = "SalesDB"
        ' The folder must exist, or Save reports "Invalid Directory".
        Ctl(w, "txtBackUpPath").Text = BackupDir
        Tick(w, extra)
    End Sub

    Private Function Jobs() As List(Of masterDataSet.ScheduleTimeRow)
        ' These rows are MasterDataSet as last loaded; they stay stale until RefreshScheduleList
        ' runs.
        Return CType(Member(f, "MasterDataSet"), masterDataSet).ScheduleTime.Cast(Of masterDataSet.ScheduleTimeRow).ToList()
    End Function

    Private Function Log() As List(Of String)
        ' Everything up to and including the first "] " is dropped. For "[t] Done", IndexOf gives
        ' 2 and Substring(4) gives "Done"; an item without "] " loses only its first character.
        Return CType(Ctl(f, "lstLog"), ListBox).Items.Cast(Of Object).Select(Function(x) x.ToString().Substring(x.ToString().IndexOf("] ") + 2)).ToList()
    End Function

    Private Function Columns() As Integer
        Dim t As New DataTable
        ' The count comes from syscolumns in the database that connStr names, which is Master.
        Using da As New SqlDataAdapter("select name from syscolumns where id in (select id from sysobjects where name ='ScheduleTime')", f.connStr)
            da.Fill(t)
        End Using
        Return t.Rows.Count
    End Function

    Private Sub Quietly(ParamArray sql() As String)
        For Each s As String In sql
            Try
                ' Each statement's SqlException is ignored and the next statement still runs.
                f.ExecuteSQLStmt(s)
            Catch ex As SqlException
            End Try
        Next
    End Sub

    Private Sub RunSql(sql As String)
        f.ExecuteSQLStmt(sql)
        ' The reload lets Jobs() see what the statement changed.
        f.RefreshScheduleList()
    End Sub

#Region "Start, connection, ScheduleTime"
    <Fact> Public Sub Start_SaysNoLicenceAndEnds()
        RunDialogs(Sub() App.GetType("SmartSchedule.My.MyApplication").GetMethod("Main", Flags).Invoke(Nothing, {New String() {}}))
        Dim forms As Object = App.GetType("SmartSchedule.My.MyProject").GetProperty("Forms", Flags).GetValue(Nothing)
        ' The backing field is read directly, because the Forms property would build a new frmMain
        ' in place of a disposed one.
        Dim main As Form = CType(forms.GetType().GetField("m_frmMain", Flags).GetValue(forms), Form)     ' the main form, as started
        CType(Member(main, "TimerAuto"), Timer).Enabled = False
        Assert.Equal({NoLicence}, Messages)
        Assert.True(main.IsDisposed)
    End Sub

    <Fact> Public Sub TestConnection_ReportsTheServerState()
        Assert.True(f.TestConnection())
        Assert.Equal("Status : Connected to Server", Ctl(f, "lblStatus").Text)
        ' Port 1 with a one-second timeout makes the connection fail quickly.
        f.connStr = "Data Source=127.0.0.1,1;Initial Catalog=Master;User ID=sa;Password=;Connect Timeout=1"
        Assert.False(f.TestConnection())
        Assert.Equal("Status : Disconnected to Server", Ctl(f, "lblStatus").Text)
    End Sub

    <Fact> Public Sub CheckTable_CreatesTheTableThenAddsLaterColumns()
        f.ExecuteSQLStmt("Drop Table ScheduleTime")
        f.CheckTable(f.connStr)
        ' A fresh CheckTable creates all 19 columns.
        Assert.Equal(19, Columns())

        f.ExecuteSQLStmt("Drop Table ScheduleTime")
        ' This older two-column table with one row makes CheckTable add the 17 missing columns.
        ' The existing row then reads "N" for ZipDB and DelBackupFile.
        f.ExecuteSQLStmt("Create Table ScheduleTime(JobCode CHAR(50), JobFunction Varchar(1000)) Insert Into ScheduleTime(JobCode, JobFunction) Values('1000000', 'a')")
        f.CheckTable(f.connStr)
        f.RefreshScheduleList()
        Assert.Equal(19, Columns())
        Assert.Equal({"N", "N"}, {CStr(Jobs()(0)("ZipDB")), CStr(Jobs()(0)("DelBackupFile"))})
        Assert.Equal(1, CType(Member(f, "ScheduleTimeBindingSource"), BindingSource).Count)
    End Sub
#End Region

#Region "frmScheduleTask"
    <Fact> Public Sub AddTask_NeedsADay()
        AddTask(Sub(w) Ctl(w, "txtBackUpPath").Text = BackupDir)
        Assert.Equal({"Please Select at least One Day for Daily Setting"}, Messages)
        Assert.Empty(Jobs())
    End Sub

    <Fact> Public Sub AddTask_NeedsAnExistingFolder()
        AddTask(Sub(w)
                    BackupJob(w)
                    Ctl(w, "txtBackUpPath").Text = Path.Combine(BackupDir, "missing")
                End Sub)
        Assert.Equal({"Invalid Directory"}, Messages)
        Assert.Empty(Jobs())
    End Sub

    <Fact> Public Sub AddTask_SavesBackupJobsNumberedFrom1000000()
        Dim dbs As New List(Of String)
        For i = 1 To 2
            AddTask(Sub(w)
                        ' dbs is replaced on each pass, so the checks below see the list from the
                        ' second window.
                        dbs = CType(Ctl(w, "cboDBName"), ComboBox).Items.Cast(Of String).ToList()
                        BackupJob(w, "chkZip")
                    End Sub)
        Next
        Assert.Contains("SalesDB", dbs)
        Assert.DoesNotContain("master", dbs)
        ' The first save gets 1000000 and the next gets 1000001. JobCode is CHAR(50), so it needs
        ' Trim.
        Assert.Equal({"1000000", "1000001"}, Jobs().Select(Function(r) r.JobCode.Trim()))
        Assert.Equal("Backup Database [SalesDB] To Disk = '" & BackupDir & "\" & BackupName & ".bak' With Format", Jobs()(0).JobFunction)
        ' chkZip gives "Y" for ZipDB, and with chkDelFile left unticked DelBackupFile is "N".
        Assert.Equal({"Y", "N", "Schedule Backup Database In " & BackupDir}, {CStr(Jobs()(0)("ZipDB")), CStr(Jobs()(0)("DelBackupFile")), Jobs()(0).JobDesc})
    End Sub

    <Fact> Public Sub AddTask_CtrlSpaceTakesAUserCondition()
        Const cond As String = "Update [SalesDB].[dbo].[Stock] Set Qty = 0"
        AddTask(Sub(w)
                    Tick(w, "ChkMon")
                    ' ControlKey and then Space in cboTimer_KeyDown open frmUserInput, which the
                    ' inner Act fills and confirms.
                    Invoke(w, "cboTimer_KeyDown", w, New KeyEventArgs(Keys.ControlKey))
                    Invoke(w, "cboTimer_KeyDown", w, New KeyEventArgs(Keys.Space))
                End Sub,
                Act(Of frmUserInput)(Sub(u)
                                         Ctl(u, "txtUserInput").Text = cond
                                         CType(Ctl(u, "Button1"), Button).PerformClick()
                                     End Sub))
        ' The condition is echoed as a message before the save notice.
        Assert.Equal({cond, "Saving Schedule Task Sucessfully"}, Messages)
        Assert.Equal({cond, "User Input Condition - " & cond}, {Jobs()(0).JobFunction, Jobs()(0).JobDesc})
    End Sub
#End Region

#Region "Execute, delete, timed run, table adapter"
    <Fact> Public Sub Execute_BackupIsZippedAndStamped()
        AddTask(Sub(w) BackupJob(w, "chkZip", "chkDelFile"))
        ' An old date proves that executing the job stamps LastRunDate with today.
        RunSql("Update ScheduleTime Set LastRunDate = '2000-01-01'")
        Invoke(f, "btnExecute_Click")
        f.RefreshScheduleList()

        ' A zip starts with "PK" and stores entry names as plain bytes, so ASCII text is enough to
        ' find the .bak name.
        Dim zip As String = Text.Encoding.ASCII.GetString(File.ReadAllBytes(Path.Combine(BackupDir, BackupName & ".zip")))
        Assert.StartsWith("PK", zip)
        Assert.Contains(BackupName & ".bak", zip)
        ' chkDelFile makes the job delete the .bak once it has been zipped.
        Assert.False(File.Exists(Path.Combine(BackupDir, BackupName & ".bak")))
        Assert.Equal(Today, Jobs()(0).LastRunDate.Date)
        Assert.Equal("Complete Task.", Log().Last())
    End Sub

    <Fact> Public Sub Execute_LogsAZipFailure()
        AddTask(Sub(w) BackupJob(w, "chkZip"))
        ' The zip error is logged second, and the task still ends with "Complete Task.".
        Directory.CreateDirectory(Path.Combine(BackupDir, BackupName & ".zip"))      ' the zip can't be written
        Invoke(f, "btnExecute_Click")
        Assert.StartsWith("Error Zip Backup File. ", Log()(1))
        Assert.Equal("Complete Task.", Log().Last())
    End Sub

    <Fact> Public Sub Delete_RemovesTheSelectedJob()
        RunSql("Insert Into ScheduleTime(JobCode, JobFunction) Values('1000000', 'a') Insert Into ScheduleTime(JobCode, JobFunction) Values('1000001', 'b')")
        ' Position 1 selects the second row, 1000001, for deletion.
        CType(Member(f, "ScheduleTimeBindingSource"), BindingSource).Position = 1
        Invoke(f, "btnDelete_Click")
        Assert.Equal({"1000000"}, Jobs().Select(Function(r) r.JobCode.Trim()))
    End Sub

    ''' <summary>tests/run runs this test alone under faketime, its clock started at 2026-12-16 09:59:55, and under
    ''' LANG=en_US.UTF-8 (month-first).</summary>
    <Fact, Trait("Clock", "2026-12-16")> Public Sub TimedRun_AtMinute0RunsTheDueJobsOnly()
        Quietly("Drop Table [SalesDB].[dbo].[Runs]")
        f.ExecuteSQLStmt("Create Table [SalesDB].[dbo].[Runs](Job varchar(10))")
        Const columns As String = "Insert Into ScheduleTime(JobCode, JobFunction, IsDaily, IsEveryHour, FixTime, EveryHour, DBName, JobDesc, LastRunDate) Values"
        ' At 10:00 only the rows due, 12h and 30min are expected to run: 11:00 is not yet due,
        ' 1000004 fails on a missing table, and 0999999 has a Null LastRunDate.
        RunSql(columns & "('0999999', 'Insert Into [SalesDB].[dbo].[Runs] Values(''never'')', 'Y', 'Y', '00:00', '2', 'SalesDB', 'Not run yet', Null) " &
               columns & "('1000000', 'Insert Into [SalesDB].[dbo].[Runs] Values(''due'')', 'Y', 'Y', '00:00', '2', 'SalesDB', 'Every 2 hours', '2026-12-16 07:00') " &
               columns & "('1000001', 'Insert Into [SalesDB].[dbo].[Runs] Values(''at 11'')', 'Y', 'N', '11:00', '0', 'SalesDB', 'At 11', '2026-12-01 11:00') " &
               columns & "('1000002', 'Insert Into [SalesDB].[dbo].[Runs] Values(''12h'')', 'Y', 'Y', '00:00', '12', 'SalesDB', 'Every 12 hours', '2026-12-15 20:00') " &
               columns & "('1000003', 'Insert Into [SalesDB].[dbo].[Runs] Values(''30min'')', 'Y', 'Y', '00:00', '0.3', 'SalesDB', 'Every 1/2 hour', '2026-12-16 08:31') " &
               columns & "('1000004', 'Insert Into [SalesDB].[dbo].[NoTable] Values(1)', 'Y', 'Y', '00:00', '2', 'SalesDB', 'Failing', '2026-12-16 07:00')")
        ' The loop waits for 10:00 only while the clock reads between 9:59 and 10:00. Under a real
        ' clock it exits at once, and the assertion below fails rather than hanging.
        Do While Date.Now < #12/16/2026 10:00:00 AM# AndAlso Date.Now > #12/16/2026 9:59:00 AM#
            Threading.Thread.Sleep(100)
        Loop
        Assert.Equal({2026, 12, 16, 10, 0}, {Date.Now.Year, Date.Now.Month, Date.Now.Day, Date.Now.Hour, Date.Now.Minute})
        ' A row without LastRunDate ends the pass with an error; the next pass still runs.
        Assert.Throws(Of TargetInvocationException)(Sub() Invoke(f, "RunScheduleJob"))
        RunSql("Delete From ScheduleTime Where JobCode = '0999999'")
        Invoke(f, "RunScheduleJob")

        Dim runs As New DataTable
        Using da As New SqlDataAdapter("Select Job From [SalesDB].[dbo].[Runs]", f.connStr)
            da.Fill(runs)
        End Using
        ' The runs appear in insert order, and the 11:00 job and the failing job add nothing.
        Assert.Equal({"due", "12h", "30min"}, runs.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
        Assert.Equal({"Check Schedule Status ", "Check Schedule Status ", "Complete Execute Every 2 hours for Database SalesDB",
                      "Complete Execute Every 12 hours for Database SalesDB", "Complete Execute Every 1/2 hour for Database SalesDB",
                      "Error Running Task Failing for Database SalesDB"}, Log())
        ' The stand-in's GetDate() keeps the real clock.
        Assert.NotEqual(#12/16/2026 7:00:00 AM#, Jobs()(0).LastRunDate)
        ' After the delete, index 1 is 1000001 and index 4 is 1000004; neither got a new
        ' LastRunDate.
        Assert.Equal({#12/1/2026 11:00:00 AM#, #12/16/2026 7:00:00 AM#}, {Jobs()(1).LastRunDate, Jobs()(4).LastRunDate})
    End Sub

    <Fact> Public Sub TableAdapter_WritesEditsAndDeletes()
        RunSql("Insert Into ScheduleTime(JobCode, DBName) Values('1000000', 'SalesDB') Insert Into ScheduleTime(JobCode, DBName) Values('1000001', 'SalesDB')")
        Jobs()(0).DBName = "OtherDB"
        Jobs()(1).Delete()
        ' The save handler writes both the edited row and the deleted row back to ScheduleTime.
        Invoke(f, "ScheduleTimeBindingNavigatorSaveItem_Click")
        f.RefreshScheduleList()
        Assert.Equal({"1000000 OtherDB"}, Jobs().Select(Function(r) r.JobCode.Trim() & " " & r.DBName))
    End Sub
#End Region

#Region "Check Updates, Config, tray menu"
    <Fact> Public Sub CheckUpdates_SaysTheUpdaterIsMissing()
        Dim caption As String = Nothing
        RunDialogs(Sub() Invoke(f, "btnCheckUpdates_Click"), Function(w)
                                                                  ' caption keeps the Text of the last window shown;
                                                                  ' returning False leaves every window unhandled
                                                                  ' here.
                                                                  caption = w.Text
                                                                  Return False
                                                              End Function)
        Assert.Equal("SmartUpdater.exe Not Found", caption)
        Assert.Single(Messages)
    End Sub

    <Fact> Public Sub Config_SaveIsReadByTheNextStart()
        Dim names = {"sIsTrusted", "sServerName", "sUserName", "sPwd"}
        ' Save persists these settings beyond this test, so the old values are kept and written
        ' back in Finally.
        Dim before = names.Select(Function(n) Settings(n)).ToArray()
        Dim shown As String = Nothing
        Try
            RunDialogs(Sub() Invoke(f, "btnConfig_Click"),
                       Act(Of frmConfigure)(Sub(w)
                                                ' This is the server name the window loaded, which
                                                ' must match what NewMain read.
                                                shown = Ctl(w, "txtServerName").Text
                                                Tick(w, "chkTrusted")
                                                Ctl(w, "txtServerName").Text = "otherhost"
                                                Ctl(w, "txtUserName").Text = "bob"
                                                CType(Ctl(w, "btnSave"), Button).PerformClick()
                                            End Sub))
            ' Reload re-reads the stored values, so the assertions check what Save wrote, not what
            ' is in memory.
            Settings.Reload()
            Assert.Equal(f.sLastServerName, shown)
            ' Values are stored with their prefixes; the password was not edited, so it keeps its
            ' old value after "Password".
            Assert.Equal({"TrustedY", "otherhost", "UserNamebob", "Password" & f.sLastPwd}, names.Select(Function(n) CStr(Settings(n))))
        Finally
            For i = 0 To names.Length - 1
                Settings(names(i)) = before(i)
            Next
            Settings.Save()
        End Try
    End Sub

    <Fact> Public Sub Tray_OpenSettingShowsTheWindowAndTerminateEndsIt()
        RunDialogs(Sub() Invoke(f, "OpenSettingToolStripMenuItem_Click"))
        CType(Member(f, "TimerAuto"), Timer).Enabled = False
        Assert.Equal({NoLicence}, Messages)     ' showing it runs Load, whose licence check refuses here
        Assert.True(f.IsDisposed)
        ' A new default instance replaces the disposed one, so Terminate can be tested on a window
        ' that is not already closed.
        Dim g As frmMain = NewMain()
        Invoke(g, "TerminateToolStripMenuItem_Click")
        Assert.True(g.IsDisposed)
    End Sub
#End Region
End Class
