<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.PanelUpper = New System.Windows.Forms.Panel
        Me.ScheduleTimeDataGridView = New System.Windows.Forms.DataGridView
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnExecute = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.btnConfig = New System.Windows.Forms.Button
        Me.lblStatus = New System.Windows.Forms.Label
        Me.TimerAuto = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lstLog = New System.Windows.Forms.ListBox
        Me.cmsServer = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenSettingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TerminateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.nfiServer = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.btnCheckUpdates = New System.Windows.Forms.Button
        Me.DBNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.JobDescDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FixTimeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.LastRunDateDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MonDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TueDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.WedDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ThuDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FriDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SatDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SunDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IsDailyDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IsEveryHourDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.EveryHourDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ScheduleTimeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.MasterDataSet = New SmartSchedule.masterDataSet
        Me.ScheduleTimeTableAdapter = New SmartSchedule.masterDataSetTableAdapters.ScheduleTimeTableAdapter
        Me.PanelUpper.SuspendLayout()
        CType(Me.ScheduleTimeDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.cmsServer.SuspendLayout()
        CType(Me.ScheduleTimeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MasterDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelUpper
        '
        Me.PanelUpper.Controls.Add(Me.ScheduleTimeDataGridView)
        Me.PanelUpper.Controls.Add(Me.Panel2)
        Me.PanelUpper.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelUpper.Location = New System.Drawing.Point(0, 0)
        Me.PanelUpper.Name = "PanelUpper"
        Me.PanelUpper.Size = New System.Drawing.Size(825, 251)
        Me.PanelUpper.TabIndex = 0
        '
        'ScheduleTimeDataGridView
        '
        Me.ScheduleTimeDataGridView.AllowUserToAddRows = False
        Me.ScheduleTimeDataGridView.AllowUserToDeleteRows = False
        Me.ScheduleTimeDataGridView.AutoGenerateColumns = False
        Me.ScheduleTimeDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ScheduleTimeDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DBNameDataGridViewTextBoxColumn, Me.JobDescDataGridViewTextBoxColumn, Me.FixTimeDataGridViewTextBoxColumn, Me.LastRunDateDataGridViewTextBoxColumn, Me.MonDataGridViewTextBoxColumn, Me.TueDataGridViewTextBoxColumn, Me.WedDataGridViewTextBoxColumn, Me.ThuDataGridViewTextBoxColumn, Me.FriDataGridViewTextBoxColumn, Me.SatDataGridViewTextBoxColumn, Me.SunDataGridViewTextBoxColumn, Me.IsDailyDataGridViewTextBoxColumn, Me.IsEveryHourDataGridViewTextBoxColumn, Me.EveryHourDataGridViewTextBoxColumn})
        Me.ScheduleTimeDataGridView.DataSource = Me.ScheduleTimeBindingSource
        Me.ScheduleTimeDataGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ScheduleTimeDataGridView.Location = New System.Drawing.Point(0, 0)
        Me.ScheduleTimeDataGridView.Name = "ScheduleTimeDataGridView"
        Me.ScheduleTimeDataGridView.ReadOnly = True
        Me.ScheduleTimeDataGridView.Size = New System.Drawing.Size(825, 204)
        Me.ScheduleTimeDataGridView.TabIndex = 2
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.RoyalBlue
        Me.Panel2.Controls.Add(Me.btnCheckUpdates)
        Me.Panel2.Controls.Add(Me.btnExecute)
        Me.Panel2.Controls.Add(Me.btnAdd)
        Me.Panel2.Controls.Add(Me.btnDelete)
        Me.Panel2.Controls.Add(Me.btnClose)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.btnConfig)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 204)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(825, 47)
        Me.Panel2.TabIndex = 1
        '
        'btnExecute
        '
        Me.btnExecute.Location = New System.Drawing.Point(575, 5)
        Me.btnExecute.Name = "btnExecute"
        Me.btnExecute.Size = New System.Drawing.Size(75, 39)
        Me.btnExecute.TabIndex = 7
        Me.btnExecute.Text = "Execute Task"
        Me.btnExecute.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(409, 5)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(75, 39)
        Me.btnAdd.TabIndex = 1
        Me.btnAdd.Text = "Add Task"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(656, 5)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 39)
        Me.btnDelete.TabIndex = 6
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(737, 5)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 39)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(148, 10)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "Button1m"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'btnConfig
        '
        Me.btnConfig.Location = New System.Drawing.Point(490, 5)
        Me.btnConfig.Name = "btnConfig"
        Me.btnConfig.Size = New System.Drawing.Size(75, 39)
        Me.btnConfig.TabIndex = 3
        Me.btnConfig.Text = "Configure Connection"
        Me.btnConfig.UseVisualStyleBackColor = True
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(12, 1)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(63, 16)
        Me.lblStatus.TabIndex = 4
        Me.lblStatus.Text = "Status : "
        '
        'TimerAuto
        '
        Me.TimerAuto.Enabled = True
        Me.TimerAuto.Interval = 60000
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.RoyalBlue
        Me.Panel1.Controls.Add(Me.lblStatus)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 443)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(825, 26)
        Me.Panel1.TabIndex = 7
        '
        'lstLog
        '
        Me.lstLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstLog.FormattingEnabled = True
        Me.lstLog.HorizontalScrollbar = True
        Me.lstLog.Location = New System.Drawing.Point(0, 251)
        Me.lstLog.Name = "lstLog"
        Me.lstLog.ScrollAlwaysVisible = True
        Me.lstLog.Size = New System.Drawing.Size(825, 186)
        Me.lstLog.TabIndex = 8
        '
        'cmsServer
        '
        Me.cmsServer.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenSettingToolStripMenuItem, Me.TerminateToolStripMenuItem})
        Me.cmsServer.Name = "cmsServer"
        Me.cmsServer.Size = New System.Drawing.Size(144, 48)
        '
        'OpenSettingToolStripMenuItem
        '
        Me.OpenSettingToolStripMenuItem.Name = "OpenSettingToolStripMenuItem"
        Me.OpenSettingToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.OpenSettingToolStripMenuItem.Text = "Open Setting"
        '
        'TerminateToolStripMenuItem
        '
        Me.TerminateToolStripMenuItem.Name = "TerminateToolStripMenuItem"
        Me.TerminateToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.TerminateToolStripMenuItem.Text = "Terminate"
        '
        'nfiServer
        '
        Me.nfiServer.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.nfiServer.BalloonTipText = "Smart Schedule"
        Me.nfiServer.ContextMenuStrip = Me.cmsServer
        Me.nfiServer.Icon = CType(resources.GetObject("nfiServer.Icon"), System.Drawing.Icon)
        Me.nfiServer.Text = "Smart Schedule"
        Me.nfiServer.Visible = True
        '
        'btnCheckUpdates
        '
        Me.btnCheckUpdates.Location = New System.Drawing.Point(12, 5)
        Me.btnCheckUpdates.Name = "btnCheckUpdates"
        Me.btnCheckUpdates.Size = New System.Drawing.Size(101, 36)
        Me.btnCheckUpdates.TabIndex = 8
        Me.btnCheckUpdates.Text = "Check Updates"
        Me.btnCheckUpdates.UseVisualStyleBackColor = True
        '
        'DBNameDataGridViewTextBoxColumn
        '
        Me.DBNameDataGridViewTextBoxColumn.DataPropertyName = "DBName"
        Me.DBNameDataGridViewTextBoxColumn.HeaderText = "DBName"
        Me.DBNameDataGridViewTextBoxColumn.Name = "DBNameDataGridViewTextBoxColumn"
        Me.DBNameDataGridViewTextBoxColumn.ReadOnly = True
        Me.DBNameDataGridViewTextBoxColumn.Width = 80
        '
        'JobDescDataGridViewTextBoxColumn
        '
        Me.JobDescDataGridViewTextBoxColumn.DataPropertyName = "JobDesc"
        Me.JobDescDataGridViewTextBoxColumn.HeaderText = "Task Description"
        Me.JobDescDataGridViewTextBoxColumn.Name = "JobDescDataGridViewTextBoxColumn"
        Me.JobDescDataGridViewTextBoxColumn.ReadOnly = True
        Me.JobDescDataGridViewTextBoxColumn.Width = 150
        '
        'FixTimeDataGridViewTextBoxColumn
        '
        Me.FixTimeDataGridViewTextBoxColumn.DataPropertyName = "FixTime"
        Me.FixTimeDataGridViewTextBoxColumn.HeaderText = "RunTime"
        Me.FixTimeDataGridViewTextBoxColumn.Name = "FixTimeDataGridViewTextBoxColumn"
        Me.FixTimeDataGridViewTextBoxColumn.ReadOnly = True
        Me.FixTimeDataGridViewTextBoxColumn.Width = 70
        '
        'LastRunDateDataGridViewTextBoxColumn
        '
        Me.LastRunDateDataGridViewTextBoxColumn.DataPropertyName = "LastRunDate"
        Me.LastRunDateDataGridViewTextBoxColumn.HeaderText = "LastRunDate"
        Me.LastRunDateDataGridViewTextBoxColumn.Name = "LastRunDateDataGridViewTextBoxColumn"
        Me.LastRunDateDataGridViewTextBoxColumn.ReadOnly = True
        Me.LastRunDateDataGridViewTextBoxColumn.Width = 80
        '
        'MonDataGridViewTextBoxColumn
        '
        Me.MonDataGridViewTextBoxColumn.DataPropertyName = "Mon"
        Me.MonDataGridViewTextBoxColumn.HeaderText = "Mon"
        Me.MonDataGridViewTextBoxColumn.Name = "MonDataGridViewTextBoxColumn"
        Me.MonDataGridViewTextBoxColumn.ReadOnly = True
        Me.MonDataGridViewTextBoxColumn.Width = 35
        '
        'TueDataGridViewTextBoxColumn
        '
        Me.TueDataGridViewTextBoxColumn.DataPropertyName = "Tue"
        Me.TueDataGridViewTextBoxColumn.HeaderText = "Tue"
        Me.TueDataGridViewTextBoxColumn.Name = "TueDataGridViewTextBoxColumn"
        Me.TueDataGridViewTextBoxColumn.ReadOnly = True
        Me.TueDataGridViewTextBoxColumn.Width = 35
        '
        'WedDataGridViewTextBoxColumn
        '
        Me.WedDataGridViewTextBoxColumn.DataPropertyName = "Wed"
        Me.WedDataGridViewTextBoxColumn.HeaderText = "Wed"
        Me.WedDataGridViewTextBoxColumn.Name = "WedDataGridViewTextBoxColumn"
        Me.WedDataGridViewTextBoxColumn.ReadOnly = True
        Me.WedDataGridViewTextBoxColumn.Width = 35
        '
        'ThuDataGridViewTextBoxColumn
        '
        Me.ThuDataGridViewTextBoxColumn.DataPropertyName = "Thu"
        Me.ThuDataGridViewTextBoxColumn.HeaderText = "Thu"
        Me.ThuDataGridViewTextBoxColumn.Name = "ThuDataGridViewTextBoxColumn"
        Me.ThuDataGridViewTextBoxColumn.ReadOnly = True
        Me.ThuDataGridViewTextBoxColumn.Width = 35
        '
        'FriDataGridViewTextBoxColumn
        '
        Me.FriDataGridViewTextBoxColumn.DataPropertyName = "Fri"
        Me.FriDataGridViewTextBoxColumn.HeaderText = "Fri"
        Me.FriDataGridViewTextBoxColumn.Name = "FriDataGridViewTextBoxColumn"
        Me.FriDataGridViewTextBoxColumn.ReadOnly = True
        Me.FriDataGridViewTextBoxColumn.Width = 35
        '
        'SatDataGridViewTextBoxColumn
        '
        Me.SatDataGridViewTextBoxColumn.DataPropertyName = "Sat"
        Me.SatDataGridViewTextBoxColumn.HeaderText = "Sat"
        Me.SatDataGridViewTextBoxColumn.Name = "SatDataGridViewTextBoxColumn"
        Me.SatDataGridViewTextBoxColumn.ReadOnly = True
        Me.SatDataGridViewTextBoxColumn.Width = 35
        '
        'SunDataGridViewTextBoxColumn
        '
        Me.SunDataGridViewTextBoxColumn.DataPropertyName = "Sun"
        Me.SunDataGridViewTextBoxColumn.HeaderText = "Sun"
        Me.SunDataGridViewTextBoxColumn.Name = "SunDataGridViewTextBoxColumn"
        Me.SunDataGridViewTextBoxColumn.ReadOnly = True
        Me.SunDataGridViewTextBoxColumn.Width = 35
        '
        'IsDailyDataGridViewTextBoxColumn
        '
        Me.IsDailyDataGridViewTextBoxColumn.DataPropertyName = "IsDaily"
        Me.IsDailyDataGridViewTextBoxColumn.HeaderText = "IsDaily"
        Me.IsDailyDataGridViewTextBoxColumn.Name = "IsDailyDataGridViewTextBoxColumn"
        Me.IsDailyDataGridViewTextBoxColumn.ReadOnly = True
        Me.IsDailyDataGridViewTextBoxColumn.Width = 40
        '
        'IsEveryHourDataGridViewTextBoxColumn
        '
        Me.IsEveryHourDataGridViewTextBoxColumn.DataPropertyName = "IsEveryHour"
        Me.IsEveryHourDataGridViewTextBoxColumn.HeaderText = "EveryHour"
        Me.IsEveryHourDataGridViewTextBoxColumn.Name = "IsEveryHourDataGridViewTextBoxColumn"
        Me.IsEveryHourDataGridViewTextBoxColumn.ReadOnly = True
        Me.IsEveryHourDataGridViewTextBoxColumn.Width = 60
        '
        'EveryHourDataGridViewTextBoxColumn
        '
        Me.EveryHourDataGridViewTextBoxColumn.DataPropertyName = "EveryHour"
        Me.EveryHourDataGridViewTextBoxColumn.HeaderText = "Recur Hour"
        Me.EveryHourDataGridViewTextBoxColumn.Name = "EveryHourDataGridViewTextBoxColumn"
        Me.EveryHourDataGridViewTextBoxColumn.ReadOnly = True
        '
        'ScheduleTimeBindingSource
        '
        Me.ScheduleTimeBindingSource.DataMember = "ScheduleTime"
        Me.ScheduleTimeBindingSource.DataSource = Me.MasterDataSet
        '
        'MasterDataSet
        '
        Me.MasterDataSet.DataSetName = "masterDataSet"
        Me.MasterDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ScheduleTimeTableAdapter
        '
        Me.ScheduleTimeTableAdapter.ClearBeforeFill = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(825, 469)
        Me.Controls.Add(Me.lstLog)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PanelUpper)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Smart Schedule Version 2015.1"
        Me.PanelUpper.ResumeLayout(False)
        CType(Me.ScheduleTimeDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.cmsServer.ResumeLayout(False)
        CType(Me.ScheduleTimeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MasterDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelUpper As System.Windows.Forms.Panel
    Friend WithEvents MasterDataSet As SmartSchedule.masterDataSet
    Friend WithEvents ScheduleTimeBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ScheduleTimeTableAdapter As SmartSchedule.masterDataSetTableAdapters.ScheduleTimeTableAdapter
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnConfig As System.Windows.Forms.Button
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents TimerAuto As System.Windows.Forms.Timer
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lstLog As System.Windows.Forms.ListBox
    Friend WithEvents cmsServer As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OpenSettingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TerminateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents nfiServer As System.Windows.Forms.NotifyIcon
    Friend WithEvents btnExecute As System.Windows.Forms.Button
    Friend WithEvents ScheduleTimeDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents DBNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents JobDescDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FixTimeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LastRunDateDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MonDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TueDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents WedDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ThuDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FriDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SatDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SunDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IsDailyDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IsEveryHourDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EveryHourDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnCheckUpdates As System.Windows.Forms.Button

End Class
