''' <summary>
''' Collects a recurring database job (days, a fixed time or a recurring interval, a target
''' database, and backup options) and saves it as one row in master.dbo.ScheduleTime through
''' frmMain's connection and ExecuteSQLStmt. The save handler validates the form, turns each
''' checkbox into a "Y"/"N" flag, and picks the job statement: the cost-regeneration procedure, a
''' backup that appends, a backup With Format, or a custom condition. It then takes the next JobCode
''' and inserts the row. sUserInputCond is cleared before the Ctrl+Space dialog opens and again
''' after a save uses it.
''' </summary>
Public Class frmScheduleTask
    ''' <summary>
    ''' "Y" while Ctrl is held down in cboTimer, and "N" after Ctrl is released or the dialog has
    ''' run.
    ''' </summary>
    Dim sKeyCrtl As String
    ''' <summary>
    ''' When this is not empty, the save stores it instead of a generated statement.
    ''' </summary>
    Public sUserInputCond As String

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
        Dispose()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim DsConnTime As DataSet
        Dim DailySche As String
        Dim DbCond As String
        Dim JobDesc As String
        Dim Sql As String
        Dim Sun As String
        Dim Mon As String
        Dim Tue As String
        Dim Wed As String
        Dim Thu As String
        Dim Fri As String
        Dim Sat As String
        Dim EveryHour As String
        Dim RecTime As String
        Dim BackupFileName As String
        Dim iMonth, iDay, iYear As Integer
        Dim sDay, sMonth, sYear As String
        Dim strPath As String
        Dim DelFile As String
        Dim ZipDB As String

        ' Checking Daily also checks all seven day boxes through its handler, so Daily on its own
        ' passes this test.
        If Not (ChkDaily.Checked = True Or ChkMon.Checked = True Or ChkTue.Checked = True Or ChkWed.Checked = True Or _
            ChkThu.Checked = True Or ChkFri.Checked = True Or ChkSat.Checked = True Or ChkSun.Checked = True) Then
            MessageBox.Show("Please Select at least One Day for Daily Setting")
            Exit Sub
        End If

        ' Only the combo for the chosen mode is checked: cboRangeTime when recurring, cboTimer
        ' when at a fixed time.
        If chkEveryHour.Checked = True Then
            If cboRangeTime.Text = "" Then
                MessageBox.Show("Recur Cannot be Blank.")
                Exit Sub
            End If
        ElseIf cboTimer.Text = "" Then
            MessageBox.Show("Fixed Time Cannot Blank.")
            Exit Sub
        End If

        If cboDBName.Text = "" Then
            MessageBox.Show("Database Cannot Be Blank.")
            Exit Sub
        End If

        If chkUseOwnName.Checked = True Then

            If edtBackupDBName.Text = "" Then
                MessageBox.Show("User Own Database Name Cannot be Blank.")
                Exit Sub
            Else
                BackupFileName = edtBackupDBName.Text
            End If

        Else
            ' The default name is the database name followed by a two-digit day, a two-digit month
            ' and a four-digit year. For example, day 7 and month 9 become "07" and "09".
            iDay = DatePart("d", Today)
            sDay = iDay.ToString("00")
            iMonth = DatePart("m", Today)
            sMonth = iMonth.ToString("00")
            iYear = DatePart("yyyy", Today)
            sYear = iYear.ToString
            BackupFileName = Trim(cboDBName.Text) & sDay & sMonth & sYear
        End If

        strPath = "C:\EldeNix\ScheduleBackup"

        Dim objDir As New System.IO.DirectoryInfo(strPath)
        If objDir.Exists = False Then
            System.IO.Directory.CreateDirectory(strPath)
        End If

        ' The backup folder must exist on this machine. This check runs even when the job is the
        ' cost regeneration, not a backup.
        If Not (System.IO.Directory.Exists(txtBackUpPath.Text)) Then
            MessageBox.Show("Invalid Directory", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        DsConnTime = New DataSet
        ' The new JobCode is the highest stored code plus one, or 1000000 if the table is empty.
        ' For example, a highest code of 1000004 gives 1000005.
        Dim DBConn As New SqlClient.SqlDataAdapter("Select Top 1 JobCode From [master].dbo.ScheduleTime Order By JobCode Desc", frmMain.Conn)
        Dim CountRecord As Integer

        DBConn.Fill(DsConnTime, "ConnTime")
        CountRecord = 1000000
        If DsConnTime.Tables("ConnTime").Rows.Count > 0 Then
            CountRecord = CInt(DsConnTime.Tables("ConnTime").Rows(0).Item("JobCode")) + 1
        End If

        If chkEveryHour.Checked = True Then
            EveryHour = "Y"
        Else
            EveryHour = "N"
        End If

        If ChkDaily.Checked = True Then
            DailySche = "Y"
        Else
            DailySche = "N"
        End If

        If ChkMon.Checked = True Then
            Mon = "Y"
        Else
            Mon = "N"
        End If

        If ChkTue.Checked = True Then
            Tue = "Y"
        Else
            Tue = "N"
        End If

        If ChkWed.Checked = True Then
            Wed = "Y"
        Else
            Wed = "N"
        End If

        If ChkThu.Checked = True Then
            Thu = "Y"
        Else
            Thu = "N"
        End If

        If ChkFri.Checked = True Then
            Fri = "Y"
        Else
            Fri = "N"
        End If

        If ChkSat.Checked = True Then
            Sat = "Y"
        Else
            Sat = "N"
        End If

        If ChkSun.Checked = True Then
            Sun = "Y"
        Else
            Sun = "N"
        End If

        If chkZip.Checked = True Then
            ZipDB = "Y"
        Else
            ZipDB = "N"
        End If

        If chkDelFile.Checked = True Then
            DelFile = "Y"
        Else
            DelFile = "N"
        End If


        ' DbCond ends up inside a quoted literal in the INSERT, so its single quotes must be
        ' doubled. The backup path is escaped twice because it sits inside the backup statement's
        ' own quotes as well. A path containing O'Brien becomes O''''Brien here, is stored as
        ' O''Brien, and reads as O'Brien when the stored statement runs.
        If sUserInputCond = "" Then
            ' The regenerate-cost option wins over both backup options. When chkBackUpType is
            ' checked, the backup has no With Format, so it adds to an existing file. Otherwise
            ' With Format rewrites the backup media.
            If RdSchRegCost.Checked = True Then
                DbCond = "EXEC [" + SqlText(Trim(cboDBName.Text)) + "].[dbo].[pfRegenScheduleCost]"
                JobDesc = "Schedule Regenerate Cost"
            ElseIf chkBackUpType.Checked = True Then
                DbCond = "Backup Database [" & SqlText(Trim(cboDBName.Text)) & "] To Disk = ''" & SqlText(SqlText(Trim(txtBackUpPath.Text) & "\" & BackupFileName)) & ".bak''"
                JobDesc = "Schedule Backup Database In " + SqlText(Trim(txtBackUpPath.Text))
            Else
                DbCond = "Backup Database [" & SqlText(Trim(cboDBName.Text)) & "] To Disk = ''" & SqlText(SqlText(Trim(txtBackUpPath.Text) & "\" & BackupFileName)) & ".bak'' With Format"
                JobDesc = "Schedule Backup Database In " + SqlText(Trim(txtBackUpPath.Text))
            End If
        Else
            ' A custom condition is escaped once for the INSERT. It is then cleared so the next
            ' save goes back to a generated statement.
            DbCond = SqlText(sUserInputCond)
            JobDesc = SqlText("User Input Condition" & " - " & sUserInputCond)
            sUserInputCond = ""
        End If

        Try
            ' The first recur entry is stored as "0.3". Any other entry is stored as its displayed
            ' text.
            If cboRangeTime.SelectedIndex = 0 Then
                RecTime = "0.3"
            Else
                RecTime = cboRangeTime.Text
            End If

            Sql = ""
            Sql = Sql & " Insert Into [master].dbo.ScheduleTime(JobCode,JobFunction,Mon,Tue,Wed,Thu,Fri,Sat,Sun,FixTime,EveryHour,IsDaily,IsEveryHour,DBName,JobDesc,LastRunDate,ZipDB,BackupFileName,DelBackupFile) "

            ' Every value, JobCode included, is written as a quoted string. LastRunDate takes the
            ' server's GetDate() at insert time, and DBName comes from SelectedItem, not Text.
            Sql = Sql & " VALUES('" & CountRecord & "','" & DbCond & "','" & Mon & "','" & Tue & "','" & Wed & "','" & _
            Thu & "','" & Fri & "','" & Sat & "','" & Sun & "','" & cboTimer.Text & "','" & _
            RecTime & "','" & DailySche & "','" & EveryHour & "','" & SqlText(CStr(cboDBName.SelectedItem)) & "','" & JobDesc & "',GetDate(),'" & ZipDB & "','" & SqlText(BackupFileName) & "','" & _
            DelFile & "' )"

            ' The main form's list is refreshed only after the insert succeeds. Reloading the
            ' databases then resets the selection to the first entry. Only failures inside this
            ' Try show the generic error; the JobCode query above runs outside it.
            frmMain.ExecuteSQLStmt(Sql)
            frmMain.RefreshScheduleList()
            MessageBox.Show("Saving Schedule Task Sucessfully")
            ReloadDBName()
        Catch ex As Exception
            MessageBox.Show("Error Saving Record")
        End Try
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a T-SQL string literal.
    ''' </summary>
    Private Function SqlText(ByVal Value As String) As String
        Return Replace(Value, "'", "''")
    End Function

    ''' <summary>
    ''' The form opens in fixed-time mode with regenerate-cost selected.
    ''' </summary>
    Private Sub frmScheduleTask_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ReloadDBName()
        If cboDBName.Items.Count <> 0 Then
            cboDBName.SelectedIndex = 0
        End If
        ' These combos must already hold items, because setting index 0 on an empty combo throws.
        cboRangeTime.SelectedIndex = 0
        cboTimer.SelectedIndex = 0
        ' cboRangeTime is disabled directly because setting chkEveryHour to False raises no
        ' CheckedChanged when it is already False.
        cboRangeTime.Enabled = False
        chkEveryHour.Checked = False
        RdSchRegCost.Checked = True
        sUserInputCond = ""
    End Sub

    ''' <summary>
    ''' Fills cboDBName from sysdatabases, leaving out the system and sample databases, and selects
    ''' the first name if there is one.
    ''' </summary>
    Private Sub ReloadDBName()
        Dim Ds As DataSet
        Dim dr As DataRow

        cboDBName.Items.Clear()

        Ds = New DataSet
        Dim DBConn As New SqlClient.SqlDataAdapter("SELECT name As Databases  FROM master.dbo.sysdatabases Where Name Not In ('master', 'model', 'msdb', 'Northwind', 'pubs', 'tempdb')", frmMain.Conn)

        DBConn.Fill(Ds, "ConnDB")

        For Each dr In Ds.Tables("ConnDB").Rows
            cboDBName.Items.Add(dr.Item("Databases").ToString)
        Next

        DBConn.Dispose()

        If Ds.Tables("ConnDB").Rows.Count > 0 Then
            cboDBName.SelectedIndex = 0
        End If

        Ds.Dispose()

    End Sub


    ''' <summary>
    ''' Checking Daily checks and locks all seven days. Unchecking it clears and unlocks them all,
    ''' so any days picked one by one beforehand are lost.
    ''' </summary>
    Private Sub ChkDaily_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkDaily.CheckedChanged
        If ChkDaily.Checked = True Then
            ChkMon.Checked = True
            ChkTue.Checked = True
            ChkWed.Checked = True
            ChkThu.Checked = True
            ChkFri.Checked = True
            ChkSat.Checked = True
            ChkSun.Checked = True

            ChkMon.Enabled = False
            ChkTue.Enabled = False
            ChkWed.Enabled = False
            ChkThu.Enabled = False
            ChkFri.Enabled = False
            ChkSat.Enabled = False
            ChkSun.Enabled = False
        Else
            ChkMon.Checked = False
            ChkTue.Checked = False
            ChkWed.Checked = False
            ChkThu.Checked = False
            ChkFri.Checked = False
            ChkSat.Checked = False
            ChkSun.Checked = False

            ChkMon.Enabled = True
            ChkTue.Enabled = True
            ChkWed.Enabled = True
            ChkThu.Enabled = True
            ChkFri.Enabled = True
            ChkSat.Enabled = True
            ChkSun.Enabled = True
        End If

    End Sub


    ''' <summary>
    ''' Enables only the combo that matches the mode, the same one the save handler validates.
    ''' </summary>
    Private Sub chkEveryHour_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEveryHour.CheckedChanged
        If chkEveryHour.Checked = True Then
            cboRangeTime.Enabled = True
            cboTimer.Enabled = False
        Else
            cboRangeTime.Enabled = False
            cboTimer.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Pressing Ctrl then Space opens frmUserInput modally, shows the resulting sUserInputCond, and
    ''' resets the Ctrl flag so Space alone will not reopen the dialog.
    ''' </summary>
    Private Sub cboTimer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboTimer.KeyDown
        If e.KeyCode = Keys.ControlKey Then
            sKeyCrtl = "Y"
        End If
        If e.KeyCode = Keys.Space And sKeyCrtl = "Y" Then
            sUserInputCond = ""
            frmUserInput.ShowDialog()
            MessageBox.Show(sUserInputCond)
            sKeyCrtl = "N"
        End If

    End Sub

    Private Sub cboTimer_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboTimer.KeyUp
        If e.KeyCode = Keys.ControlKey Then
            sKeyCrtl = "N"
        End If
    End Sub

    ''' <summary>
    ''' Only shows the chosen folder; nothing is stored.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If FolderBrowserDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            MessageBox.Show(FolderBrowserDialog.SelectedPath)
        End If
    End Sub

    ''' <summary>
    ''' Fills the backup path that the save handler requires to exist.
    ''' </summary>
    Private Sub btnChangePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangePath.Click
        If FolderBrowserDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtBackUpPath.Text = FolderBrowserDialog.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Unchecking clears the custom name, so the save falls back to the generated date-based name.
    ''' </summary>
    Private Sub chkUseOwnName_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseOwnName.CheckedChanged
        If chkUseOwnName.Checked = True Then
            edtBackupDBName.Enabled = True
        Else
            edtBackupDBName.Enabled = False
            edtBackupDBName.Text = ""
        End If
    End Sub

End Class
