<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScheduleTask
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ChkSun = New System.Windows.Forms.CheckBox
        Me.ChkSat = New System.Windows.Forms.CheckBox
        Me.ChkFri = New System.Windows.Forms.CheckBox
        Me.ChkThu = New System.Windows.Forms.CheckBox
        Me.ChkWed = New System.Windows.Forms.CheckBox
        Me.ChkTue = New System.Windows.Forms.CheckBox
        Me.ChkMon = New System.Windows.Forms.CheckBox
        Me.ChkDaily = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboTimer = New System.Windows.Forms.ComboBox
        Me.ChkSchCost = New System.Windows.Forms.CheckBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboDBName = New System.Windows.Forms.ComboBox
        Me.chkEveryHour = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboRangeTime = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RdSchRegCost = New System.Windows.Forms.RadioButton
        Me.Label5 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog
        Me.chkBackUpType = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtBackUpPath = New System.Windows.Forms.TextBox
        Me.btnChangePath = New System.Windows.Forms.Button
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.edtBackupDBName = New System.Windows.Forms.TextBox
        Me.chkUseOwnName = New System.Windows.Forms.CheckBox
        Me.chkZip = New System.Windows.Forms.CheckBox
        Me.chkDelFile = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ChkSun)
        Me.GroupBox1.Controls.Add(Me.ChkSat)
        Me.GroupBox1.Controls.Add(Me.ChkFri)
        Me.GroupBox1.Controls.Add(Me.ChkThu)
        Me.GroupBox1.Controls.Add(Me.ChkWed)
        Me.GroupBox1.Controls.Add(Me.ChkTue)
        Me.GroupBox1.Controls.Add(Me.ChkMon)
        Me.GroupBox1.Controls.Add(Me.ChkDaily)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 43)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(167, 207)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Day Setting"
        '
        'ChkSun
        '
        Me.ChkSun.AutoSize = True
        Me.ChkSun.Location = New System.Drawing.Point(20, 180)
        Me.ChkSun.Name = "ChkSun"
        Me.ChkSun.Size = New System.Drawing.Size(62, 17)
        Me.ChkSun.TabIndex = 7
        Me.ChkSun.Text = "Sunday"
        Me.ChkSun.UseVisualStyleBackColor = True
        '
        'ChkSat
        '
        Me.ChkSat.AutoSize = True
        Me.ChkSat.Location = New System.Drawing.Point(20, 157)
        Me.ChkSat.Name = "ChkSat"
        Me.ChkSat.Size = New System.Drawing.Size(68, 17)
        Me.ChkSat.TabIndex = 6
        Me.ChkSat.Text = "Saturday"
        Me.ChkSat.UseVisualStyleBackColor = True
        '
        'ChkFri
        '
        Me.ChkFri.AutoSize = True
        Me.ChkFri.Location = New System.Drawing.Point(20, 134)
        Me.ChkFri.Name = "ChkFri"
        Me.ChkFri.Size = New System.Drawing.Size(54, 17)
        Me.ChkFri.TabIndex = 5
        Me.ChkFri.Text = "Friday"
        Me.ChkFri.UseVisualStyleBackColor = True
        '
        'ChkThu
        '
        Me.ChkThu.AutoSize = True
        Me.ChkThu.Location = New System.Drawing.Point(20, 111)
        Me.ChkThu.Name = "ChkThu"
        Me.ChkThu.Size = New System.Drawing.Size(70, 17)
        Me.ChkThu.TabIndex = 4
        Me.ChkThu.Text = "Thursday"
        Me.ChkThu.UseVisualStyleBackColor = True
        '
        'ChkWed
        '
        Me.ChkWed.AutoSize = True
        Me.ChkWed.Location = New System.Drawing.Point(20, 88)
        Me.ChkWed.Name = "ChkWed"
        Me.ChkWed.Size = New System.Drawing.Size(83, 17)
        Me.ChkWed.TabIndex = 3
        Me.ChkWed.Text = "Wednesday"
        Me.ChkWed.UseVisualStyleBackColor = True
        '
        'ChkTue
        '
        Me.ChkTue.AutoSize = True
        Me.ChkTue.Location = New System.Drawing.Point(20, 65)
        Me.ChkTue.Name = "ChkTue"
        Me.ChkTue.Size = New System.Drawing.Size(67, 17)
        Me.ChkTue.TabIndex = 2
        Me.ChkTue.Text = "Tuesday"
        Me.ChkTue.UseVisualStyleBackColor = True
        '
        'ChkMon
        '
        Me.ChkMon.AutoSize = True
        Me.ChkMon.Location = New System.Drawing.Point(20, 42)
        Me.ChkMon.Name = "ChkMon"
        Me.ChkMon.Size = New System.Drawing.Size(64, 17)
        Me.ChkMon.TabIndex = 1
        Me.ChkMon.Text = "Monday"
        Me.ChkMon.UseVisualStyleBackColor = True
        '
        'ChkDaily
        '
        Me.ChkDaily.AutoSize = True
        Me.ChkDaily.Location = New System.Drawing.Point(20, 19)
        Me.ChkDaily.Name = "ChkDaily"
        Me.ChkDaily.Size = New System.Drawing.Size(49, 17)
        Me.ChkDaily.TabIndex = 0
        Me.ChkDaily.Text = "Daily"
        Me.ChkDaily.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.cboTimer)
        Me.GroupBox2.Location = New System.Drawing.Point(205, 131)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(172, 59)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Fixed Time Setting"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(103, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Time"
        '
        'cboTimer
        '
        Me.cboTimer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTimer.FormattingEnabled = True
        Me.cboTimer.Items.AddRange(New Object() {"0100", "0200", "0300", "0400", "0500", "0600", "0700", "0800", "0900", "1000", "1100", "1200", "1300", "1400", "1500", "1600", "1700", "1800", "1900", "2000", "2100", "2200", "2300", "0000"})
        Me.cboTimer.Location = New System.Drawing.Point(6, 19)
        Me.cboTimer.Name = "cboTimer"
        Me.cboTimer.Size = New System.Drawing.Size(88, 21)
        Me.cboTimer.TabIndex = 0
        '
        'ChkSchCost
        '
        Me.ChkSchCost.AutoSize = True
        Me.ChkSchCost.Location = New System.Drawing.Point(622, 12)
        Me.ChkSchCost.Name = "ChkSchCost"
        Me.ChkSchCost.Size = New System.Drawing.Size(154, 17)
        Me.ChkSchCost.TabIndex = 2
        Me.ChkSchCost.Text = "Schedule Regenerate Cost"
        Me.ChkSchCost.UseVisualStyleBackColor = True
        Me.ChkSchCost.Visible = False
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(560, 370)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 3
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(636, 370)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(202, 200)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Database Name"
        '
        'cboDBName
        '
        Me.cboDBName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDBName.FormattingEnabled = True
        Me.cboDBName.Location = New System.Drawing.Point(205, 223)
        Me.cboDBName.Name = "cboDBName"
        Me.cboDBName.Size = New System.Drawing.Size(166, 21)
        Me.cboDBName.TabIndex = 6
        '
        'chkEveryHour
        '
        Me.chkEveryHour.AutoSize = True
        Me.chkEveryHour.Location = New System.Drawing.Point(205, 43)
        Me.chkEveryHour.Name = "chkEveryHour"
        Me.chkEveryHour.Size = New System.Drawing.Size(81, 17)
        Me.chkEveryHour.TabIndex = 7
        Me.chkEveryHour.Text = "Recur Time"
        Me.chkEveryHour.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.cboRangeTime)
        Me.GroupBox3.Location = New System.Drawing.Point(205, 66)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(170, 59)
        Me.GroupBox3.TabIndex = 8
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Recur Time Setting"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(101, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Hour"
        '
        'cboRangeTime
        '
        Me.cboRangeTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRangeTime.FormattingEnabled = True
        Me.cboRangeTime.Items.AddRange(New Object() {"1/2", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
        Me.cboRangeTime.Location = New System.Drawing.Point(6, 19)
        Me.cboRangeTime.Name = "cboRangeTime"
        Me.cboRangeTime.Size = New System.Drawing.Size(88, 21)
        Me.cboRangeTime.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 16)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Task Schedule"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.RadioButton2)
        Me.GroupBox4.Controls.Add(Me.RdSchRegCost)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 256)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(164, 66)
        Me.GroupBox4.TabIndex = 10
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Schedule Task "
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(8, 43)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(115, 17)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Backup Database*"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RdSchRegCost
        '
        Me.RdSchRegCost.AutoSize = True
        Me.RdSchRegCost.Location = New System.Drawing.Point(8, 20)
        Me.RdSchRegCost.Name = "RdSchRegCost"
        Me.RdSchRegCost.Size = New System.Drawing.Size(153, 17)
        Me.RdSchRegCost.TabIndex = 0
        Me.RdSchRegCost.TabStop = True
        Me.RdSchRegCost.Text = "Schedule Regenerate Cost"
        Me.RdSchRegCost.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 396)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(359, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "* Default Backup File locate in C:\EldeNix\ScheduleBackup"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(32, 370)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 12
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'FolderBrowserDialog
        '
        Me.FolderBrowserDialog.Description = "Backup Directory"
        Me.FolderBrowserDialog.SelectedPath = "C:\"
        '
        'chkBackUpType
        '
        Me.chkBackUpType.AutoSize = True
        Me.chkBackUpType.Location = New System.Drawing.Point(6, 19)
        Me.chkBackUpType.Name = "chkBackUpType"
        Me.chkBackUpType.Size = New System.Drawing.Size(188, 17)
        Me.chkBackUpType.TabIndex = 13
        Me.chkBackUpType.Text = "Append New Backup in Same File"
        Me.chkBackUpType.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 129)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Backup Path : "
        '
        'txtBackUpPath
        '
        Me.txtBackUpPath.Location = New System.Drawing.Point(6, 145)
        Me.txtBackUpPath.Name = "txtBackUpPath"
        Me.txtBackUpPath.Size = New System.Drawing.Size(279, 20)
        Me.txtBackUpPath.TabIndex = 15
        Me.txtBackUpPath.Text = "C:\EldeNix\ScheduleBackup"
        '
        'btnChangePath
        '
        Me.btnChangePath.Location = New System.Drawing.Point(6, 96)
        Me.btnChangePath.Name = "btnChangePath"
        Me.btnChangePath.Size = New System.Drawing.Size(122, 23)
        Me.btnChangePath.TabIndex = 16
        Me.btnChangePath.Text = "Change Backup Path"
        Me.btnChangePath.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.edtBackupDBName)
        Me.GroupBox5.Controls.Add(Me.chkUseOwnName)
        Me.GroupBox5.Controls.Add(Me.chkBackUpType)
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.txtBackUpPath)
        Me.GroupBox5.Controls.Add(Me.btnChangePath)
        Me.GroupBox5.Location = New System.Drawing.Point(405, 48)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(306, 202)
        Me.GroupBox5.TabIndex = 17
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Backup Setting"
        '
        'edtBackupDBName
        '
        Me.edtBackupDBName.Enabled = False
        Me.edtBackupDBName.Location = New System.Drawing.Point(6, 60)
        Me.edtBackupDBName.Name = "edtBackupDBName"
        Me.edtBackupDBName.Size = New System.Drawing.Size(279, 20)
        Me.edtBackupDBName.TabIndex = 18
        '
        'chkUseOwnName
        '
        Me.chkUseOwnName.AutoSize = True
        Me.chkUseOwnName.Location = New System.Drawing.Point(6, 43)
        Me.chkUseOwnName.Name = "chkUseOwnName"
        Me.chkUseOwnName.Size = New System.Drawing.Size(153, 17)
        Me.chkUseOwnName.TabIndex = 17
        Me.chkUseOwnName.Text = "User Own Database Name"
        Me.chkUseOwnName.UseVisualStyleBackColor = True
        '
        'chkZip
        '
        Me.chkZip.AutoSize = True
        Me.chkZip.Location = New System.Drawing.Point(21, 328)
        Me.chkZip.Name = "chkZip"
        Me.chkZip.Size = New System.Drawing.Size(90, 17)
        Me.chkZip.TabIndex = 18
        Me.chkZip.Text = "Zip Database"
        Me.chkZip.UseVisualStyleBackColor = True
        '
        'chkDelFile
        '
        Me.chkDelFile.AutoSize = True
        Me.chkDelFile.Location = New System.Drawing.Point(21, 347)
        Me.chkDelFile.Name = "chkDelFile"
        Me.chkDelFile.Size = New System.Drawing.Size(227, 17)
        Me.chkDelFile.TabIndex = 19
        Me.chkDelFile.Text = "Delete Backup File When Use Zip Method"
        Me.chkDelFile.UseVisualStyleBackColor = True
        '
        'frmScheduleTask
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(732, 418)
        Me.Controls.Add(Me.chkDelFile)
        Me.Controls.Add(Me.chkZip)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.chkEveryHour)
        Me.Controls.Add(Me.cboDBName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.ChkSchCost)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmScheduleTask"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmScheduleTime"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkSun As System.Windows.Forms.CheckBox
    Friend WithEvents ChkSat As System.Windows.Forms.CheckBox
    Friend WithEvents ChkFri As System.Windows.Forms.CheckBox
    Friend WithEvents ChkThu As System.Windows.Forms.CheckBox
    Friend WithEvents ChkWed As System.Windows.Forms.CheckBox
    Friend WithEvents ChkTue As System.Windows.Forms.CheckBox
    Friend WithEvents ChkMon As System.Windows.Forms.CheckBox
    Friend WithEvents ChkDaily As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cboTimer As System.Windows.Forms.ComboBox
    Friend WithEvents ChkSchCost As System.Windows.Forms.CheckBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboDBName As System.Windows.Forms.ComboBox
    Friend WithEvents chkEveryHour As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cboRangeTime As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RdSchRegCost As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents chkBackUpType As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtBackUpPath As System.Windows.Forms.TextBox
    Friend WithEvents btnChangePath As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents edtBackupDBName As System.Windows.Forms.TextBox
    Friend WithEvents chkUseOwnName As System.Windows.Forms.CheckBox
    Friend WithEvents chkZip As System.Windows.Forms.CheckBox
    Friend WithEvents chkDelFile As System.Windows.Forms.CheckBox
End Class
