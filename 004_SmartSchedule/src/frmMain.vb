' A hidden-at-start Windows Forms scheduler that keeps a ScheduleTime table in the SQL Server
' master database and runs each row's JobFunction SQL on a timer. Load builds connStr from saved
' settings, checks the server with TestConnection, creates or extends the table through
' CheckTable, and fills MasterDataSet.ScheduleTime, which the binding source shows in the grid and
' RunScheduleJob filters. Each TimerAuto tick reloads when the list is empty, then runs due jobs
' at minute 0 or 30, stamps LastRunDate and can zip backup files. ExecuteSQLStmt and
' ExecuteJobCodeStmt each put a new connection in the shared Conn for one statement, and the
' IsRunTask flag marks a pass in progress.
Imports System.IO
Imports System.Data.SqlClient

Public Class frmMain
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' True from load until Open Setting is chosen; while it is set the Shown handler hides the
    ''' form.
    ''' </summary>
    Public bHide As Boolean
    ''' <summary>
    ''' Replaced with a new connection by every ExecuteSQLStmt and ExecuteJobCodeStmt call, so
    ''' RefreshScheduleList reads through whichever connection was made last; stays Nothing while
    ''' the server has never been reached.
    ''' </summary>
    Public Conn As SqlConnection
    ''' <summary>
    ''' Built in Load from the saved settings and used for every connection the form opens.
    ''' </summary>
    Public connStr As String
    Public sConnectStatus As String
    ''' <summary>
    ''' "Y" while RunScheduleJob is looping over rows and "N" otherwise; a pass that finds "Y"
    ''' returns at once, and a pass with no rows leaves it "N" so the list is not reloaded.
    ''' </summary>
    Public IsRunTask As String
    ''' <summary>
    ''' Copies of the saved settings, with the first 8 characters of user name and password dropped,
    ''' passed on to frmConfigure.
    ''' </summary>
    Public sLastwTrusted As String
    Public sLastUserName As String
    Public sLastPwd As String
    Public sLastServerName As String
    ''' <summary>
    ''' Validate pushes the edited cell into its row before EndEdit commits the binding, and only
    ''' then does the table adapter write MasterDataSet.ScheduleTime back.
    ''' </summary>
    Private Sub ScheduleTimeBindingNavigatorSaveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Validate()
        Me.ScheduleTimeBindingSource.EndEdit()
        Me.ScheduleTimeTableAdapter.Update(Me.MasterDataSet.ScheduleTime)

    End Sub

    ''' <summary>
    ''' The timer tick calls this handler again with Nothing arguments whenever the list is empty,
    ''' so each call rebuilds connStr, retries the server and refills the list.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not SmartLicenseInfo.Instance.IsAnySmartLicenseActive() Then
            MessageBox.Show("Active Smart product license was not found.", "Warning", MessageBoxButtons.OK)
            Me.Dispose()
        End If
        bHide = True
        IsRunTask = "N"

        sLastwTrusted = My.Settings.sIsTrusted.ToString
        sLastUserName = My.Settings.sUserName.ToString
        sLastPwd = My.Settings.sPwd.ToString
        sLastServerName = My.Settings.sServerName.ToString

        ' Keeps everything after the first 8 characters; a stored value shorter than 8 characters
        ' makes Substring throw.
        sLastUserName = sLastUserName.Substring(8, sLastUserName.Length - 8)
        sLastPwd = sLastPwd.Substring(8, sLastPwd.Length - 8)


        ' Only the exact value "TrustedY" selects Windows authentication; any other value uses the
        ' stripped user name and password, trimmed of spaces.
        If sLastwTrusted = "TrustedY" Then
            connStr = "Data Source=" & sLastServerName & ";Initial Catalog=Master;Integrated Security=True"
        Else
            connStr = "Data Source=" & sLastServerName & ";Initial Catalog=Master;Persist Security Info=True;User ID=" & Trim(sLastUserName) & ";Password=" & Trim(sLastPwd)
        End If

        ' If the connection fails, Conn is not created and Add is disabled. The timer still starts
        ' so later ticks can retry, and Add is enabled again once one connects.
        If TestConnection() Then
            ' CheckTable runs before the SELECT in RefreshScheduleList so the table and every
            ' column the loop reads exist.
            CheckTable(connStr)
            Conn = New SqlConnection(connStr)
            RefreshScheduleList()
            btnAdd.Enabled = True
        Else
            btnAdd.Enabled = False
        End If

        TimerAuto.Enabled = True

    End Sub
    ''' <summary>
    ''' Clearing first keeps a refill from doubling the rows; the adapter opens and closes Conn
    ''' itself when it is closed, and SELECT * returns every job regardless of day.
    ''' </summary>
    Sub RefreshScheduleList()

        Dim oDA As SqlDataAdapter

        MasterDataSet.ScheduleTime.Clear()
        oDA = New SqlDataAdapter("SELECT * FROM master.dbo.scheduletime", Conn)
        oDA.Fill(MasterDataSet.ScheduleTime)
        oDA.Dispose()


    End Sub

    ''' <summary>
    ''' Same commit sequence as the first save handler: validate, end the edit, then update through
    ''' the adapter.
    ''' </summary>
    Private Sub ScheduleTimeBindingNavigatorSaveItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Validate()
        Me.ScheduleTimeBindingSource.EndEdit()
        Me.ScheduleTimeTableAdapter.Update(Me.MasterDataSet.ScheduleTime)

    End Sub

    Private Sub btnConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfig.Click
        ' Hands the last loaded settings to the configuration form so it can show them.
        frmConfigure.CallConfigure(sLastwTrusted, sLastServerName, sLastUserName, sLastPwd)

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Only hides; the form stays loaded, so TimerAuto keeps ticking and jobs keep running.
        Me.Hide()

    End Sub
    ''' <summary>
    ''' Runs one statement with CommandTimeout 0, which waits with no limit, on a fresh connection
    ''' stored in Conn; a SqlException closes it and is rethrown so the caller can log the failure.
    ''' </summary>
    Sub ExecuteSQLStmt(ByVal sql As String)

        Conn = New SqlConnection(connStr)
        Dim cmd As New SqlCommand(sql, Conn)
        cmd.CommandTimeout = 0
        Try
            If Conn.State <> ConnectionState.Open Then
                Conn.Open()
            End If
            cmd.ExecuteNonQuery()
        Catch ex As SqlException
            Conn.Close()
            Throw
        End Try

        Conn.Close()

    End Sub

    Private Sub ExecuteJobCodeStmt(ByVal sql As String, ByVal sJobCode As String)

        Conn = New SqlConnection(connStr)
        Dim cmd As New SqlCommand(sql, Conn)
        cmd.CommandTimeout = 0
        cmd.Parameters.AddWithValue("@JobCode", sJobCode)
        Try
            If Conn.State <> ConnectionState.Open Then
                Conn.Open()
            End If
            cmd.ExecuteNonQuery()
        Catch ex As SqlException
            Conn.Close()
            Throw
        End Try

        Conn.Close()

    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        frmScheduleTask.ShowDialog()

    End Sub
    ''' <summary>
    ''' Opens a throwaway connection only to set the status label and the result; Finally closes and
    ''' disposes it whether the open worked or not.
    ''' </summary>
    Function TestConnection() As Boolean

        Dim cn As SqlConnection = New SqlConnection(connStr)
        Dim ex As Exception
        If cn.State <> ConnectionState.Open Then
            Try
                cn.Open()
                lblStatus.Text = "Status : Connected to Server"
                TestConnection = True
            Catch ex
                lblStatus.Text = "Status : Disconnected to Server"
                TestConnection = False
            Finally
                If cn.State = ConnectionState.Open Then
                    cn.Close()
                End If

                cn.Dispose()
        
            End Try
        End If

    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        frmUserInput.ShowDialog()
        lstLog.Items.Add("[" & Date.Now.ToString & "C:\SmartBizSQL\ScheduleBackup\123433333333333333333333333333333333333333333333333333")

        Dim sBackupPath As String = "C:\SmartBizSQL\ScheduleBackup\1234"
        Dim dirInfo As New DirectoryInfo(sBackupPath)
        If Not dirInfo.Exists Then
            System.IO.Directory.CreateDirectory(sBackupPath)

        End If

        Dim mth As String
        Dim yr As String
        Dim dt As String

        dt = DatePart("d", Today).ToString
        mth = DatePart("m", Today).ToString
        yr = DatePart("yyyy", Today).ToString

        MessageBox.Show(dt & mth & yr)
    End Sub

    ''' <summary>
    ''' An empty list means the server was not reached at load or the table has no rows, so the
    ''' whole load runs again before due jobs are checked.
    ''' </summary>
    Private Sub TimerAuto_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerAuto.Tick
        If ScheduleTimeBindingSource.Count = 0 Then
            frmMain_Load(Nothing, Nothing)
        End If

        RunScheduleJob()

    End Sub

    ''' <summary>
    ''' Checks the day's jobs once per tick and runs those that are due, either every N hours or at
    ''' a fixed hour, then reloads the list so new LastRunDate values are seen.
    ''' </summary>
    Private Sub RunScheduleJob()
        If IsRunTask = "Y" Then
            Exit Sub

        End If

        ' Only minute 0 or minute 30 goes on; every other minute returns without logging.
        If Date.Now.Minute <> 0 Then
            If Date.Now.Minute <> 30 Then
                Exit Sub
            End If
        End If

        lstLog.Items.Add("[" & Date.Now.ToString & "] Check Schedule Status ")
        Dim i As Integer
        Dim iHour As Integer
        Dim iScHour As Integer
        Dim iMin As Integer
        Dim iDayOfWeek As Integer
        Dim oDataRow As DataRow
        Dim sScHour As String
        Dim sIsEveryHour As String
        Dim bExecuteFlag As Boolean

        Dim lenDate As Integer
        Dim lastRunDate As String

        iHour = Date.Now.Hour
        iMin = Date.Now.Minute
        ' DayOfWeek runs from 0 for Sunday to 6 for Saturday, matching the branches below.
        iDayOfWeek = DateAndTime.Today.DayOfWeek

        ' The filter keeps rows whose flag for today is 'Y' or that run daily; Count and Item
        ' below then see only those rows.
        If iDayOfWeek = 0 Then
            ScheduleTimeBindingSource.Filter = "Sun = 'Y' OR IsDaily='Y'"
        ElseIf iDayOfWeek = 1 Then
            ScheduleTimeBindingSource.Filter = "Mon = 'Y' OR IsDaily='Y'"
        ElseIf iDayOfWeek = 2 Then
            ScheduleTimeBindingSource.Filter = "Tue = 'Y' OR IsDaily='Y'"
        ElseIf iDayOfWeek = 3 Then
            ScheduleTimeBindingSource.Filter = "Wed = 'Y' OR IsDaily='Y'"
        ElseIf iDayOfWeek = 4 Then
            ScheduleTimeBindingSource.Filter = "Thu = 'Y' OR IsDaily='Y'"
        ElseIf iDayOfWeek = 5 Then
            ScheduleTimeBindingSource.Filter = "Fri = 'Y' OR IsDaily='Y'"
        ElseIf iDayOfWeek = 6 Then
            ScheduleTimeBindingSource.Filter = "Sat = 'Y' OR IsDaily='Y'"
        End If
        ScheduleTimeBindingSource.MoveFirst()

        Try
            ' Indexes the filtered view, not the whole table, so i covers only today's jobs.
            For i = 0 To ScheduleTimeBindingSource.Count - 1
                IsRunTask = "Y"
                oDataRow = CType(ScheduleTimeBindingSource.Item(i), DataRowView).Row
                ' FixTime carries the hour in its first two characters, so "09:00" gives 9; a
                ' value that is not a number makes CInt throw and leaves the loop through the
                ' outer Finally.
                sScHour = Strings.Left(oDataRow.Item("FixTime").ToString(), 2)
                iScHour = CInt(sScHour)
                bExecuteFlag = False

                If oDataRow.Item("IsEveryHour").ToString = "Y" Then
                    sIsEveryHour = "N"
                    ' Rebuilding the date as d/M/yyyy and parsing it drops the time, so DateDiff
                    ' counts calendar days: last run 23:50 yesterday gives 1. A null LastRunDate
                    ' makes CDate throw and ends the pass.
                    lastRunDate = DatePart("d", CDate(oDataRow.Item("LastRunDate"))).ToString & "/" & DatePart("m", CDate(oDataRow.Item("LastRunDate"))).ToString & "/" & DatePart("yyyy", CDate(oDataRow.Item("LastRunDate"))).ToString

                    lenDate = DateDiff("d", Date.ParseExact(lastRunDate, "d/M/yyyy", Globalization.CultureInfo.InvariantCulture), Today)

                    ' A LastRunDate later than today gives a negative count that matches neither
                    ' branch, so the job is not due.
                    If lenDate > 0 Then
                        ' Elapsed hours are taken as 24 per calendar day plus the hour now minus the
                        ' last-run hour. Last run two days ago at 20:00, now 10:00 gives 48 + 10 - 20
                        ' = 38, which is due when EveryHour is 38 or less.
                        If (lenDate * 24 + DatePart("h", Date.Now) - DatePart("h", CDate(oDataRow.Item("LastRunDate")))) >= CInt(oDataRow.Item("EveryHour")) Then
                            sIsEveryHour = "Y"
                        End If
                    ElseIf lenDate = 0 Then
                        ' An EveryHour value below 1 is read as minutes times 100, so "0.30" means 30
                        ' minutes, counted from LastRunDate to now. Whole values compare the hour parts
                        ' instead.
                        If CDec(oDataRow.Item("EveryHour")) < 1 Then
                            If CDec(DateDiff(DateInterval.Minute, CDate(oDataRow.Item("LastRunDate")), Date.Now)) >= CDec(oDataRow.Item("EveryHour")) * 100 Then
                                sIsEveryHour = "Y"
                            Else
                                ' At minute 0 the gap is also counted to the top of the hour. Last run
                                ' 10:30, now 11:00, EveryHour 0.30 gives 60 - 30 = 30, which is due.
                                If DatePart(DateInterval.Minute, Date.Now) = 0 Then
                                    If CDec(60 - DatePart(DateInterval.Minute, CDate(oDataRow.Item("LastRunDate")))) >= CDec(oDataRow.Item("EveryHour")) * 100 Then
                                        sIsEveryHour = "Y"
                                    End If
                                End If

                            End If

                        ElseIf (DatePart("h", Date.Now) - DatePart("h", CDate(oDataRow.Item("LastRunDate")))) >= CInt(oDataRow.Item("EveryHour")) Then
                            ' Same-day whole values compare only the hour parts: last run 09:45,
                            ' now 11:00, EveryHour 2 gives 11 - 9 = 2, which is due.
                            sIsEveryHour = "Y"
                        End If


                    End If

                    If sIsEveryHour = "Y" Then
                        Try
                            ' Set before the statement runs, so the zip check below also sees it
                            ' when the statement fails.
                            bExecuteFlag = True
                            ' ExecuteSQLStmt passes a SqlException on, so a failed statement skips the
                            ' LastRunDate update and is logged as an error.
                            ExecuteSQLStmt(oDataRow.Item("JobFunction").ToString)
                            ExecuteJobCodeStmt("Update [Master].[dbo].[ScheduleTime] Set LastRunDate=GetDate() Where JobCode=@JobCode", oDataRow.Item("JobCode").ToString)
                            lstLog.Items.Add("[" & Date.Now.ToString & "] Complete Execute " & oDataRow.Item("JobDesc").ToString & " for Database " & oDataRow.Item("DBName").ToString)
                        Catch ex As Exception
                            lstLog.Items.Add("[" & Date.Now.ToString & "] Error Running Task " & oDataRow.Item("JobDesc").ToString & " for Database " & oDataRow.Item("DBName").ToString)
                        End Try

                    End If
                ElseIf iScHour = iHour Then
                    ' Minutes 15, 30 and 45 are excluded, and the pass only gets here at minute 0
                    ' or 30, so a fixed-hour job runs at minute 0: FixTime "14:00" runs at 14:00.
                    If Not ((iMin = 15) Or (iMin = 30) Or (iMin = 45)) Then

                        Try
                            bExecuteFlag = True
                            ExecuteSQLStmt(oDataRow.Item("JobFunction").ToString)
                            ExecuteJobCodeStmt("Update [Master].[dbo].[ScheduleTime] Set LastRunDate=GetDate() Where JobCode=@JobCode", oDataRow.Item("JobCode").ToString)
                            lstLog.Items.Add("[" & Date.Now.ToString & "] Complete Execute " & oDataRow.Item("JobDesc").ToString & " for Database " & oDataRow.Item("DBName").ToString)
                        Catch ex As Exception
                            lstLog.Items.Add("[" & Date.Now.ToString & "] Error Running Task " & oDataRow.Item("JobDesc").ToString & " for Database " & oDataRow.Item("DBName").ToString)
                        End Try

                    End If

                End If


                ' A zip follows only a job that ran on this pass and whose JobFunction starts with
                ' "Backup", compared case-sensitively.
                If (Strings.Left(oDataRow.Item("JobFunction").ToString, 6) = "Backup") And bExecuteFlag = True Then

                    If oDataRow.Item("ZipDB").ToString = "Y" Then
                        ' ZipFileProcess catches its own errors, so a failed zip is logged without
                        ' stopping the loop.
                        ZipFileProcess(oDataRow.Item("BackupFileName").ToString, oDataRow.Item("JobDesc").ToString, oDataRow.Item("DelBackupFile").ToString)
                    End If

                End If

            Next

            ' Clears the day filter so the grid shows every job again.
            ScheduleTimeBindingSource.Filter = ""

            ' Reloads only when at least one row was looped, which brings in the LastRunDate
            ' values just written.
            If IsRunTask = "Y" Then
                RefreshScheduleList()
            End If

        Finally
            ' An error in a row still ends the pass, so the next pass is not skipped.
            IsRunTask = "N"
        End Try

    End Sub

    ''' <summary>
    ''' Deletes by the JobCode of the selected row, then reloads so the grid drops it; an empty list
    ''' does nothing.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim oDataRow As DataRow
        If ScheduleTimeBindingSource.Count > 0 Then
            oDataRow = CType(ScheduleTimeBindingSource.Current, DataRowView).Row
            ExecuteJobCodeStmt("Delete From [Master].[dbo].[Scheduletime] Where JobCode=@JobCode", oDataRow.Item("JobCode").ToString)
            RefreshScheduleList()
        End If


    End Sub

    ''' <summary>
    ''' Keeps the form out of sight at startup while the timer runs.
    ''' </summary>
    Private Sub frmMain_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        If bHide Then
            Me.Hide()

        End If

    End Sub

    Private Sub OpenSettingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenSettingToolStripMenuItem.Click
        ' Clearing the flag stops a later Shown event from hiding the form again.
        bHide = False
        Me.Show()
        Me.WindowState = FormWindowState.Normal

    End Sub

    Private Sub TerminateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TerminateToolStripMenuItem.Click
        ' Close ends the form, unlike the Close button, which only hides it.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Creates ScheduleTime when sysobjects has no object of that name, otherwise adds each listed
    ''' column that syscolumns lacks; then fills null ZipDB and DelBackupFile with 'N'. A
    ''' SqlException closes the connection and is dropped, while other exceptions reach the caller.
    ''' </summary>
    Public Sub CheckTable(ByVal sConnStr As String)
        Dim sCreateTable As String
        Dim sAlterDBTable As String = ""
        Dim ds As DataSet

        ' Upper bound 18 gives 19 entries of {column name, SQL type}; the types are used only for
        ' columns added to an existing table, since a new table takes the types in the CREATE
        ' statement.
        Dim sFieldDetail(18)() As String
        sFieldDetail(0) = New String() {"JobCode", "varchar(50)"}
        sFieldDetail(1) = New String() {"JobFunction", "varchar(1000)"}
        sFieldDetail(2) = New String() {"Mon", "varchar(1)"}
        sFieldDetail(3) = New String() {"Tue", "varchar(1)"}
        sFieldDetail(4) = New String() {"Wed", "varchar(1)"}
        sFieldDetail(5) = New String() {"Thu", "varchar(1)"}
        sFieldDetail(6) = New String() {"Fri", "varchar(1)"}
        sFieldDetail(7) = New String() {"Sat", "varchar(1)"}
        sFieldDetail(8) = New String() {"Sun", "varchar(1)"}
        sFieldDetail(9) = New String() {"FixTime", "varchar(10)"}
        sFieldDetail(10) = New String() {"EveryHour", "varchar(10)"}
        sFieldDetail(11) = New String() {"IsDaily", "varchar(1)"}
        sFieldDetail(12) = New String() {"IsEveryHour", "varchar(1)"}
        sFieldDetail(13) = New String() {"DBName", "varchar(50)"}
        sFieldDetail(14) = New String() {"JobDesc", "varchar(1000)"}
        sFieldDetail(15) = New String() {"LastRunDate", "DateTime"}
        sFieldDetail(16) = New String() {"ZipDB", "varchar(1)"}
        sFieldDetail(17) = New String() {"BackupFileName", "varchar(50)"}
        sFieldDetail(18) = New String() {"DelBackupFile", "varchar(1)"}


        sCreateTable = "select * from sysobjects where name ='ScheduleTime'"
        Dim myConn As SqlConnection
        Dim myCmd As SqlCommand

        Dim row As DataRow
        myConn = New SqlConnection(sConnStr)

        Try
            ds = New DataSet()
            Dim da As New SqlDataAdapter(sCreateTable, sConnStr)
            da.Fill(ds, "tbObject")
            da.Dispose()

            ' No rows means the table does not exist in the database named by the connection
            ' string.
            If ds.Tables("tbObject").Rows.Count = 0 Then
                sCreateTable = "Create Table ScheduleTime(JobCode CHAR(50),JobFunction Varchar(1000),Mon Varchar(1),Tue Varchar(1),Wed Varchar(1),Thu Varchar(1),Fri Varchar(1),Sat Varchar(1),Sun Varchar(1),FixTime varchar(10),EveryHour varchar(10),IsDaily varchar(1),IsEveryHour varchar(1),DBName varchar(50), JobDesc varchar(1000), LastRunDate DateTime, ZipDB varchar(1), BackupFileName varchar(50), DelBackupFile varchar(1))"
                myCmd = New SqlCommand(sCreateTable, myConn)
                myConn.Open()
                myCmd.ExecuteNonQuery()
                myConn.Close()

            Else
                Dim j As Integer
                Dim iFound As String


                '==== Check Field ===

                sCreateTable = "select name from syscolumns where id in (select id from sysobjects where name ='ScheduleTime')"
                da = New SqlDataAdapter(sCreateTable, sConnStr)
                da.Fill(ds, "tbField")

                ' For each wanted column, scans every existing column name with a case-sensitive
                ' compare; a column with no match is queued for adding.
                For j = 0 To sFieldDetail.Length - 1
                    iFound = "N"
                    For Each row In ds.Tables("tbField").Rows
                        If row.Item("name").ToString = sFieldDetail(j)(0) Then
                            iFound = "Y"
                        End If
                    Next

                    If iFound = "N" Then
                        ' Missing columns build one batch of ALTER statements separated by spaces,
                        ' sent in a single command below.
                        sAlterDBTable = sAlterDBTable & " " & "Alter Table ScheduleTime Add " & sFieldDetail(j)(0) & " " & sFieldDetail(j)(1)

                    End If
                Next

                If sAlterDBTable <> "" Then
                    myCmd = New SqlCommand(sAlterDBTable, myConn)
                    myConn.Open()
                    myCmd.ExecuteNonQuery()
                    myConn.Close()

                End If
            End If


            ' Two updates in one batch run for both new and existing tables, so the zip flags are
            ' never null when the loop compares them to "Y".
            sCreateTable = "Update ScheduleTime Set ZipDB ='N' Where ZipDB Is Null Update ScheduleTime Set DelBackupFile ='N' Where DelBackupFile Is Null"
            myCmd = New SqlCommand(sCreateTable, myConn)
            myConn.Open()
            myCmd.ExecuteNonQuery()
            myConn.Close()


        Catch ex As SqlException
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Runs the selected job at once, whatever its schedule. Unlike the timer, it zips before
    ''' stamping LastRunDate, and a SqlException from the statement skips the zip and the stamp and
    ''' is logged with its message.
    ''' </summary>
    Private Sub btnExecute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExecute.Click
        Dim oDataRow As DataRow

        If ScheduleTimeBindingSource.Count > 0 Then
            Try
                oDataRow = CType(ScheduleTimeBindingSource.Current, DataRowView).Row
                lstLog.Items.Add("[" & Date.Now.ToString & "] Execute " & oDataRow.Item("JobDesc").ToString & " for Database " & oDataRow.Item("DBName").ToString)
                ExecuteSQLStmt(oDataRow.Item("JobFunction").ToString)
                If Strings.Left(oDataRow.Item("JobFunction").ToString, 6) = "Backup" Then
                    If oDataRow.Item("ZipDB").ToString = "Y" Then
                        ZipFileProcess(oDataRow.Item("BackupFileName").ToString, oDataRow.Item("JobDesc").ToString, oDataRow.Item("DelBackupFile").ToString)
                    End If
                End If

                ExecuteJobCodeStmt("Update [Master].[dbo].[ScheduleTime] Set LastRunDate=GetDate() Where JobCode=@JobCode", oDataRow.Item("JobCode").ToString)
                lstLog.Items.Add("[" & Date.Now.ToString & "] Complete Task.")
            Catch ex As SqlException
                lstLog.Items.Add("[" & Date.Now.ToString & "] Error Running Task. " & ex.Message)

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Zips a backup job's .bak into a .zip of the same name beside it. The folder is the end of
    ''' JobDesc, "Schedule Backup Database In <folder>". The .bak is deleted when DelBackupFile is
    ''' "Y". Each step and any failure is logged.
    ''' </summary>
    Private Sub ZipFileProcess(ByVal BackupFileName As String, ByVal JobDesc As String, ByVal DelBackupFile As String)
        Dim sBackupPath As String
        Dim sBakFile As String
        Dim sZipFile As String

        Try
            ' Skips as many characters as the prefix has without checking that the prefix is
            ' there; a JobDesc shorter than the prefix throws and is logged below.
            sBackupPath = JobDesc.Substring(Len("Schedule Backup Database In "))
            sBakFile = Path.Combine(sBackupPath, BackupFileName & ".bak")
            sZipFile = Path.Combine(sBackupPath, BackupFileName & ".zip")
            ' ZipArchiveMode.Create cannot open a file that already exists, so an old zip is
            ' removed first.
            If File.Exists(sZipFile) Then
                File.Delete(sZipFile)
            End If
            Using oZip As Compression.ZipArchive = Compression.ZipFile.Open(sZipFile, Compression.ZipArchiveMode.Create)
                ' The entry is named after the .bak alone, so the archive holds no folder path.
                Compression.ZipFileExtensions.CreateEntryFromFile(oZip, sBakFile, BackupFileName & ".bak")
            End Using
            lstLog.Items.Add("[" & Date.Now.ToString & "] Zip Backup File " & sZipFile)

            If DelBackupFile = "Y" Then
                ' Runs only after the zip was written, because any earlier failure jumps to the
                ' Catch.
                File.Delete(sBakFile)
                lstLog.Items.Add("[" & Date.Now.ToString & "] Delete Backup File " & sBakFile)
            End If
        Catch ex As Exception
            lstLog.Items.Add("[" & Date.Now.ToString & "] Error Zip Backup File. " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Starts the program at sPath and waits for it to exit, returning True only if that finished
    ''' without an exception. The working directory drops the last iFileSize + 4 characters:
    ''' "C:\Tools\app.exe" with 3 gives 16 - 7 = 9, so "C:\Tools\".
    ''' </summary>
    Private Function executeEXE(ByVal sPath As String, ByVal iFileSize As Integer) As Boolean
        Dim myProcessInfo As New ProcessStartInfo
        Dim myProcess As New Process
        executeEXE = False

        Try
            myProcessInfo = New ProcessStartInfo(sPath)
            myProcessInfo.WorkingDirectory = sPath.Substring(0, sPath.Length - (iFileSize + 4))


            myProcess.StartInfo = myProcessInfo
            myProcess.Start()
            myProcess.WaitForExit()
            myProcess.Close()
            executeEXE = True
        Catch ex As Exception
            lstLog.Items.Add("[" & Date.Now.ToString & "] Error Zip Backup File. " & ex.Message)
        End Try

        Return executeEXE

    End Function

    Private Sub btnCheckUpdates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckUpdates.Click
        ' Same routine that other code can reach through the Shared OpenSmartUpdater.
        OpenSmartUpdater()

    End Sub

    ''' <summary>
    ''' Stops any running updater before starting a new one with this program's command line; a
    ''' start failure is shown in a message box instead of being thrown.
    ''' </summary>
    Public Shared Sub OpenSmartUpdater()
        SmartUpdaterInfo.KillSmartUpdater()
        Try
            System.Diagnostics.Process.Start(SmartUpdaterInfo.SmartUpdaterPath, SmartUpdaterInfo.Instance().getProgramCommand())
        Catch ex As Exception
            MessageBox.Show(ex.Message, "SmartUpdater.exe Not Found", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
