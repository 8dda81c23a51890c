<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCoverActivation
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCoverActivation))
        Me.groupBox1 = New System.Windows.Forms.GroupBox
        Me.lblCoverExpiry = New System.Windows.Forms.Label
        Me.lblCoverSerialKey = New System.Windows.Forms.Label
        Me.lblProductSerialKey = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblProductActivation = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.btnOnlineActivation = New System.Windows.Forms.Button
        Me.txtCoverSerialKey = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtCoverSecurityCode = New System.Windows.Forms.TextBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.btnOfflineActivation = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.txtLicenseFile = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.buttonClose = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.groupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'groupBox1
        '
        Me.groupBox1.Controls.Add(Me.lblCoverExpiry)
        Me.groupBox1.Controls.Add(Me.lblCoverSerialKey)
        Me.groupBox1.Controls.Add(Me.lblProductSerialKey)
        Me.groupBox1.Controls.Add(Me.Label1)
        Me.groupBox1.Controls.Add(Me.Label4)
        Me.groupBox1.Controls.Add(Me.Label5)
        Me.groupBox1.Controls.Add(Me.lblProductActivation)
        Me.groupBox1.Controls.Add(Me.TabControl1)
        Me.groupBox1.Controls.Add(Me.Panel1)
        Me.groupBox1.Controls.Add(Me.PictureBox1)
        Me.groupBox1.Location = New System.Drawing.Point(3, 12)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Size = New System.Drawing.Size(637, 322)
        Me.groupBox1.TabIndex = 4
        Me.groupBox1.TabStop = False
        Me.groupBox1.Text = "Cover Activation"
        '
        'lblCoverExpiry
        '
        Me.lblCoverExpiry.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCoverExpiry.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblCoverExpiry.Location = New System.Drawing.Point(292, 127)
        Me.lblCoverExpiry.Name = "lblCoverExpiry"
        Me.lblCoverExpiry.Size = New System.Drawing.Size(240, 23)
        Me.lblCoverExpiry.TabIndex = 41
        Me.lblCoverExpiry.Text = "Product Serial Key :"
        '
        'lblCoverSerialKey
        '
        Me.lblCoverSerialKey.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCoverSerialKey.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblCoverSerialKey.Location = New System.Drawing.Point(292, 92)
        Me.lblCoverSerialKey.Name = "lblCoverSerialKey"
        Me.lblCoverSerialKey.Size = New System.Drawing.Size(240, 23)
        Me.lblCoverSerialKey.TabIndex = 40
        Me.lblCoverSerialKey.Text = "Product Serial Key :"
        '
        'lblProductSerialKey
        '
        Me.lblProductSerialKey.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductSerialKey.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblProductSerialKey.Location = New System.Drawing.Point(292, 58)
        Me.lblProductSerialKey.Name = "lblProductSerialKey"
        Me.lblProductSerialKey.Size = New System.Drawing.Size(263, 23)
        Me.lblProductSerialKey.TabIndex = 39
        Me.lblProductSerialKey.Text = "Product Serial Key :"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(131, 127)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(159, 23)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "Cover Expiry Date :"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(131, 92)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(159, 23)
        Me.Label4.TabIndex = 37
        Me.Label4.Text = "Cover Serial Key :"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(131, 58)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(159, 23)
        Me.Label5.TabIndex = 36
        Me.Label5.Text = "Product Serial Key :"
        '
        'lblProductActivation
        '
        Me.lblProductActivation.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProductActivation.ForeColor = System.Drawing.Color.Navy
        Me.lblProductActivation.Location = New System.Drawing.Point(31, 16)
        Me.lblProductActivation.Name = "lblProductActivation"
        Me.lblProductActivation.Size = New System.Drawing.Size(593, 23)
        Me.lblProductActivation.TabIndex = 35
        Me.lblProductActivation.Text = "Product Activation"
        Me.lblProductActivation.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TabControl1.Location = New System.Drawing.Point(3, 166)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(631, 123)
        Me.TabControl1.TabIndex = 34
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.btnOnlineActivation)
        Me.TabPage1.Controls.Add(Me.txtCoverSerialKey)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.txtCoverSecurityCode)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(623, 97)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Online Cover Activation"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'btnOnlineActivation
        '
        Me.btnOnlineActivation.Location = New System.Drawing.Point(512, 53)
        Me.btnOnlineActivation.Name = "btnOnlineActivation"
        Me.btnOnlineActivation.Size = New System.Drawing.Size(105, 23)
        Me.btnOnlineActivation.TabIndex = 3
        Me.btnOnlineActivation.Text = "&Online Activation"
        Me.btnOnlineActivation.UseVisualStyleBackColor = True
        '
        'txtCoverSerialKey
        '
        Me.txtCoverSerialKey.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtCoverSerialKey.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCoverSerialKey.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCoverSerialKey.ForeColor = System.Drawing.Color.White
        Me.txtCoverSerialKey.Location = New System.Drawing.Point(103, 29)
        Me.txtCoverSerialKey.Name = "txtCoverSerialKey"
        Me.txtCoverSerialKey.Size = New System.Drawing.Size(398, 22)
        Me.txtCoverSerialKey.TabIndex = 1
        Me.txtCoverSerialKey.Tag = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 13)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "Cover Serial Key:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 13)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "Security Code:"
        '
        'txtCoverSecurityCode
        '
        Me.txtCoverSecurityCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtCoverSecurityCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCoverSecurityCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCoverSecurityCode.ForeColor = System.Drawing.Color.White
        Me.txtCoverSecurityCode.Location = New System.Drawing.Point(103, 55)
        Me.txtCoverSecurityCode.Name = "txtCoverSecurityCode"
        Me.txtCoverSecurityCode.Size = New System.Drawing.Size(398, 22)
        Me.txtCoverSecurityCode.TabIndex = 2
        Me.txtCoverSecurityCode.Tag = ""
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnOfflineActivation)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.btnBrowse)
        Me.TabPage2.Controls.Add(Me.txtLicenseFile)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(623, 97)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Offline Cover Activation"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btnOfflineActivation
        '
        Me.btnOfflineActivation.Location = New System.Drawing.Point(512, 25)
        Me.btnOfflineActivation.Name = "btnOfflineActivation"
        Me.btnOfflineActivation.Size = New System.Drawing.Size(105, 23)
        Me.btnOfflineActivation.TabIndex = 4
        Me.btnOfflineActivation.Text = "&Activate Cover"
        Me.btnOfflineActivation.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(18, 30)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(66, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "License File:"
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(442, 24)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(64, 23)
        Me.btnBrowse.TabIndex = 3
        Me.btnBrowse.Text = "&Browse..."
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'txtLicenseFile
        '
        Me.txtLicenseFile.Location = New System.Drawing.Point(90, 27)
        Me.txtLicenseFile.Name = "txtLicenseFile"
        Me.txtLicenseFile.Size = New System.Drawing.Size(346, 20)
        Me.txtLicenseFile.TabIndex = 2
        Me.txtLicenseFile.Tag = ""
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.buttonClose)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(3, 289)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(631, 30)
        Me.Panel1.TabIndex = 33
        '
        'buttonClose
        '
        Me.buttonClose.Location = New System.Drawing.Point(516, 4)
        Me.buttonClose.Name = "buttonClose"
        Me.buttonClose.Size = New System.Drawing.Size(105, 23)
        Me.buttonClose.TabIndex = 4
        Me.buttonClose.Text = "&Close"
        Me.buttonClose.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(19, 58)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(94, 85)
        Me.PictureBox1.TabIndex = 19
        Me.PictureBox1.TabStop = False
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.DefaultExt = "txt"
        Me.OpenFileDialog.Filter = "License File |*.encrypt"
        '
        'FormCoverActivation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(652, 339)
        Me.Controls.Add(Me.groupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormCoverActivation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SMART - Cover Activation"
        Me.groupBox1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents groupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Private WithEvents btnOnlineActivation As System.Windows.Forms.Button
    Private WithEvents txtCoverSerialKey As System.Windows.Forms.TextBox
    Private WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents txtCoverSecurityCode As System.Windows.Forms.TextBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Private WithEvents btnOfflineActivation As System.Windows.Forms.Button
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents btnBrowse As System.Windows.Forms.Button
    Private WithEvents txtLicenseFile As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents buttonClose As System.Windows.Forms.Button
    Friend WithEvents lblCoverExpiry As System.Windows.Forms.Label
    Friend WithEvents lblCoverSerialKey As System.Windows.Forms.Label
    Friend WithEvents lblProductSerialKey As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblProductActivation As System.Windows.Forms.Label
End Class
