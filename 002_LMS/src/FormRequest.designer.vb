<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRequest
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
        Me.BusinessGroup = New System.Windows.Forms.GroupBox
        Me.BusinessNature = New System.Windows.Forms.ComboBox
        Me.BusinessNatureLabel = New System.Windows.Forms.Label
        Me.RegistrationId = New System.Windows.Forms.TextBox
        Me.RegistrationIdLabel = New System.Windows.Forms.Label
        Me.Contact = New System.Windows.Forms.TextBox
        Me.ContactLabel = New System.Windows.Forms.Label
        Me.Website = New System.Windows.Forms.TextBox
        Me.WebsiteLabel = New System.Windows.Forms.Label
        Me.Email = New System.Windows.Forms.TextBox
        Me.EmailLabel = New System.Windows.Forms.Label
        Me.Fax = New System.Windows.Forms.TextBox
        Me.FaxLabel = New System.Windows.Forms.Label
        Me.Telephone = New System.Windows.Forms.TextBox
        Me.TelephoneLabel = New System.Windows.Forms.Label
        Me.Address4 = New System.Windows.Forms.TextBox
        Me.Address3 = New System.Windows.Forms.TextBox
        Me.Address2 = New System.Windows.Forms.TextBox
        Me.Address1 = New System.Windows.Forms.TextBox
        Me.AddressLabel = New System.Windows.Forms.Label
        Me.RocNumber = New System.Windows.Forms.TextBox
        Me.RocNumberLabel = New System.Windows.Forms.Label
        Me.CompanyName = New System.Windows.Forms.TextBox
        Me.CompanyNameLabel = New System.Windows.Forms.Label
        Me.ContactGroup = New System.Windows.Forms.GroupBox
        Me.DealerContact = New System.Windows.Forms.TextBox
        Me.DealerContactLabel = New System.Windows.Forms.Label
        Me.DealerCompany = New System.Windows.Forms.TextBox
        Me.DealerCompanyLabel = New System.Windows.Forms.Label
        Me.SerialNumber = New System.Windows.Forms.TextBox
        Me.SerialNumberLabel = New System.Windows.Forms.Label
        Me.OnlineGroup = New System.Windows.Forms.GroupBox
        Me.SecurityCode = New System.Windows.Forms.TextBox
        Me.SecurityCodeLabel = New System.Windows.Forms.Label
        Me.StatusLabel = New System.Windows.Forms.Label
        Me.Password = New System.Windows.Forms.TextBox
        Me.UserName = New System.Windows.Forms.TextBox
        Me.PasswordLabel = New System.Windows.Forms.Label
        Me.UserNameLabel = New System.Windows.Forms.Label
        Me.ButtonPanel = New System.Windows.Forms.Panel
        Me.btncancel = New System.Windows.Forms.Button
        Me.btnActivate = New System.Windows.Forms.Button
        Me.btnGenFile = New System.Windows.Forms.Button
        Me.BusinessGroup.SuspendLayout()
        Me.ContactGroup.SuspendLayout()
        Me.OnlineGroup.SuspendLayout()
        Me.ButtonPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'BusinessGroup
        '
        Me.BusinessGroup.Controls.Add(Me.BusinessNature)
        Me.BusinessGroup.Controls.Add(Me.BusinessNatureLabel)
        Me.BusinessGroup.Controls.Add(Me.RegistrationId)
        Me.BusinessGroup.Controls.Add(Me.RegistrationIdLabel)
        Me.BusinessGroup.Controls.Add(Me.Contact)
        Me.BusinessGroup.Controls.Add(Me.ContactLabel)
        Me.BusinessGroup.Controls.Add(Me.Website)
        Me.BusinessGroup.Controls.Add(Me.WebsiteLabel)
        Me.BusinessGroup.Controls.Add(Me.Email)
        Me.BusinessGroup.Controls.Add(Me.EmailLabel)
        Me.BusinessGroup.Controls.Add(Me.Fax)
        Me.BusinessGroup.Controls.Add(Me.FaxLabel)
        Me.BusinessGroup.Controls.Add(Me.Telephone)
        Me.BusinessGroup.Controls.Add(Me.TelephoneLabel)
        Me.BusinessGroup.Controls.Add(Me.Address4)
        Me.BusinessGroup.Controls.Add(Me.Address3)
        Me.BusinessGroup.Controls.Add(Me.Address2)
        Me.BusinessGroup.Controls.Add(Me.Address1)
        Me.BusinessGroup.Controls.Add(Me.AddressLabel)
        Me.BusinessGroup.Controls.Add(Me.RocNumber)
        Me.BusinessGroup.Controls.Add(Me.RocNumberLabel)
        Me.BusinessGroup.Controls.Add(Me.CompanyName)
        Me.BusinessGroup.Controls.Add(Me.CompanyNameLabel)
        Me.BusinessGroup.Dock = System.Windows.Forms.DockStyle.Top
        Me.BusinessGroup.Location = New System.Drawing.Point(0, 0)
        Me.BusinessGroup.Name = "BusinessGroup"
        Me.BusinessGroup.Size = New System.Drawing.Size(484, 364)
        Me.BusinessGroup.TabIndex = 6
        Me.BusinessGroup.TabStop = False
        Me.BusinessGroup.Text = "COMPANY DETAILS"
        '
        'BusinessNature
        '
        Me.BusinessNature.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.BusinessNature.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.BusinessNature.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.BusinessNature.FormattingEnabled = True
        Me.BusinessNature.Items.AddRange(New Object() {"Hardware", "Insurance", "Maintenance of Office Machine", "Manufacturing", "Publishing", "Program Writing", "Services", "Seminar", "Training Provider", "Trading"})
        Me.BusinessNature.Location = New System.Drawing.Point(145, 323)
        Me.BusinessNature.Name = "BusinessNature"
        Me.BusinessNature.Size = New System.Drawing.Size(278, 21)
        Me.BusinessNature.TabIndex = 12
        '
        'BusinessNatureLabel
        '
        Me.BusinessNatureLabel.AutoSize = True
        Me.BusinessNatureLabel.Location = New System.Drawing.Point(48, 331)
        Me.BusinessNatureLabel.Name = "BusinessNatureLabel"
        Me.BusinessNatureLabel.Size = New System.Drawing.Size(91, 13)
        Me.BusinessNatureLabel.TabIndex = 23
        Me.BusinessNatureLabel.Text = "Business Nature"
        '
        'RegistrationId
        '
        Me.RegistrationId.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RegistrationId.Enabled = False
        Me.RegistrationId.Location = New System.Drawing.Point(146, 39)
        Me.RegistrationId.Name = "RegistrationId"
        Me.RegistrationId.ReadOnly = True
        Me.RegistrationId.Size = New System.Drawing.Size(277, 20)
        Me.RegistrationId.TabIndex = 22
        Me.RegistrationId.Tag = ""
        '
        'RegistrationIdLabel
        '
        Me.RegistrationIdLabel.AutoSize = True
        Me.RegistrationIdLabel.Location = New System.Drawing.Point(48, 39)
        Me.RegistrationIdLabel.Name = "RegistrationIdLabel"
        Me.RegistrationIdLabel.Size = New System.Drawing.Size(77, 13)
        Me.RegistrationIdLabel.TabIndex = 21
        Me.RegistrationIdLabel.Text = "Registeration ID"
        '
        'Contact
        '
        Me.Contact.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Contact.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Contact.Location = New System.Drawing.Point(145, 294)
        Me.Contact.Name = "Contact"
        Me.Contact.Size = New System.Drawing.Size(277, 20)
        Me.Contact.TabIndex = 11
        Me.Contact.Tag = "Required"
        '
        'ContactLabel
        '
        Me.ContactLabel.AutoSize = True
        Me.ContactLabel.Location = New System.Drawing.Point(48, 297)
        Me.ContactLabel.Name = "ContactLabel"
        Me.ContactLabel.Size = New System.Drawing.Size(87, 13)
        Me.ContactLabel.TabIndex = 20
        Me.ContactLabel.Text = "Company Nature"
        '
        'Website
        '
        Me.Website.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Website.Location = New System.Drawing.Point(145, 268)
        Me.Website.Name = "Website"
        Me.Website.Size = New System.Drawing.Size(277, 20)
        Me.Website.TabIndex = 10
        '
        'WebsiteLabel
        '
        Me.WebsiteLabel.AutoSize = True
        Me.WebsiteLabel.Location = New System.Drawing.Point(48, 271)
        Me.WebsiteLabel.Name = "WebsiteLabel"
        Me.WebsiteLabel.Size = New System.Drawing.Size(46, 13)
        Me.WebsiteLabel.TabIndex = 18
        Me.WebsiteLabel.Text = "Website"
        '
        'Email
        '
        Me.Email.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Email.Location = New System.Drawing.Point(145, 246)
        Me.Email.Name = "Email"
        Me.Email.Size = New System.Drawing.Size(277, 20)
        Me.Email.TabIndex = 9
        '
        'EmailLabel
        '
        Me.EmailLabel.AutoSize = True
        Me.EmailLabel.Location = New System.Drawing.Point(48, 249)
        Me.EmailLabel.Name = "EmailLabel"
        Me.EmailLabel.Size = New System.Drawing.Size(32, 13)
        Me.EmailLabel.TabIndex = 16
        Me.EmailLabel.Text = "Email"
        '
        'Fax
        '
        Me.Fax.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Fax.Location = New System.Drawing.Point(145, 223)
        Me.Fax.Name = "Fax"
        Me.Fax.Size = New System.Drawing.Size(277, 20)
        Me.Fax.TabIndex = 8
        '
        'FaxLabel
        '
        Me.FaxLabel.AutoSize = True
        Me.FaxLabel.Location = New System.Drawing.Point(48, 223)
        Me.FaxLabel.Name = "FaxLabel"
        Me.FaxLabel.Size = New System.Drawing.Size(24, 13)
        Me.FaxLabel.TabIndex = 14
        Me.FaxLabel.Text = "Fax"
        '
        'Telephone
        '
        Me.Telephone.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Telephone.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Telephone.Location = New System.Drawing.Point(145, 201)
        Me.Telephone.Name = "Telephone"
        Me.Telephone.Size = New System.Drawing.Size(277, 20)
        Me.Telephone.TabIndex = 7
        Me.Telephone.Tag = "Required"
        '
        'TelephoneLabel
        '
        Me.TelephoneLabel.AutoSize = True
        Me.TelephoneLabel.Location = New System.Drawing.Point(48, 204)
        Me.TelephoneLabel.Name = "TelephoneLabel"
        Me.TelephoneLabel.Size = New System.Drawing.Size(65, 13)
        Me.TelephoneLabel.TabIndex = 12
        Me.TelephoneLabel.Text = "Telephone"
        '
        'Address4
        '
        Me.Address4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Address4.Location = New System.Drawing.Point(145, 178)
        Me.Address4.Name = "Address4"
        Me.Address4.Size = New System.Drawing.Size(277, 20)
        Me.Address4.TabIndex = 6
        Me.Address4.Tag = ""
        '
        'Address3
        '
        Me.Address3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Address3.Location = New System.Drawing.Point(145, 155)
        Me.Address3.Name = "Address3"
        Me.Address3.Size = New System.Drawing.Size(277, 20)
        Me.Address3.TabIndex = 5
        Me.Address3.Tag = ""
        '
        'Address2
        '
        Me.Address2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Address2.Location = New System.Drawing.Point(145, 133)
        Me.Address2.Name = "Address2"
        Me.Address2.Size = New System.Drawing.Size(277, 20)
        Me.Address2.TabIndex = 4
        Me.Address2.Tag = ""
        '
        'Address1
        '
        Me.Address1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Address1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Address1.Location = New System.Drawing.Point(145, 111)
        Me.Address1.Name = "Address1"
        Me.Address1.Size = New System.Drawing.Size(277, 20)
        Me.Address1.TabIndex = 3
        Me.Address1.Tag = "Required"
        '
        'AddressLabel
        '
        Me.AddressLabel.AutoSize = True
        Me.AddressLabel.Location = New System.Drawing.Point(48, 114)
        Me.AddressLabel.Name = "AddressLabel"
        Me.AddressLabel.Size = New System.Drawing.Size(52, 13)
        Me.AddressLabel.TabIndex = 4
        Me.AddressLabel.Text = "Address"
        '
        'RocNumber
        '
        Me.RocNumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.RocNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RocNumber.Location = New System.Drawing.Point(145, 88)
        Me.RocNumber.Name = "RocNumber"
        Me.RocNumber.Size = New System.Drawing.Size(277, 20)
        Me.RocNumber.TabIndex = 2
        Me.RocNumber.Tag = "Required"
        '
        'RocNumberLabel
        '
        Me.RocNumberLabel.AutoSize = True
        Me.RocNumberLabel.Location = New System.Drawing.Point(48, 91)
        Me.RocNumberLabel.Name = "RocNumberLabel"
        Me.RocNumberLabel.Size = New System.Drawing.Size(54, 13)
        Me.RocNumberLabel.TabIndex = 2
        Me.RocNumberLabel.Text = "ROC No."
        '
        'CompanyName
        '
        Me.CompanyName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.CompanyName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CompanyName.Location = New System.Drawing.Point(145, 65)
        Me.CompanyName.Name = "CompanyName"
        Me.CompanyName.Size = New System.Drawing.Size(277, 20)
        Me.CompanyName.TabIndex = 1
        Me.CompanyName.Tag = "Required"
        '
        'CompanyNameLabel
        '
        Me.CompanyNameLabel.AutoSize = True
        Me.CompanyNameLabel.Location = New System.Drawing.Point(48, 65)
        Me.CompanyNameLabel.Name = "CompanyNameLabel"
        Me.CompanyNameLabel.Size = New System.Drawing.Size(89, 13)
        Me.CompanyNameLabel.TabIndex = 0
        Me.CompanyNameLabel.Text = "Company Name"
        '
        'ContactGroup
        '
        Me.ContactGroup.Controls.Add(Me.DealerContact)
        Me.ContactGroup.Controls.Add(Me.DealerContactLabel)
        Me.ContactGroup.Controls.Add(Me.DealerCompany)
        Me.ContactGroup.Controls.Add(Me.DealerCompanyLabel)
        Me.ContactGroup.Controls.Add(Me.SerialNumber)
        Me.ContactGroup.Controls.Add(Me.SerialNumberLabel)
        Me.ContactGroup.Dock = System.Windows.Forms.DockStyle.Top
        Me.ContactGroup.Location = New System.Drawing.Point(0, 364)
        Me.ContactGroup.Name = "ContactGroup"
        Me.ContactGroup.Size = New System.Drawing.Size(484, 112)
        Me.ContactGroup.TabIndex = 7
        Me.ContactGroup.TabStop = False
        Me.ContactGroup.Text = "DEALER DETAILS"
        '
        'DealerContact
        '
        Me.DealerContact.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.DealerContact.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.DealerContact.Location = New System.Drawing.Point(145, 71)
        Me.DealerContact.Name = "DealerContact"
        Me.DealerContact.Size = New System.Drawing.Size(277, 20)
        Me.DealerContact.TabIndex = 14
        Me.DealerContact.Tag = "Required"
        '
        'DealerContactLabel
        '
        Me.DealerContactLabel.AutoSize = True
        Me.DealerContactLabel.Location = New System.Drawing.Point(48, 74)
        Me.DealerContactLabel.Name = "DealerContactLabel"
        Me.DealerContactLabel.Size = New System.Drawing.Size(87, 13)
        Me.DealerContactLabel.TabIndex = 26
        Me.DealerContactLabel.Text = "Company Nature"
        '
        'DealerCompany
        '
        Me.DealerCompany.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.DealerCompany.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.DealerCompany.Location = New System.Drawing.Point(145, 45)
        Me.DealerCompany.Name = "DealerCompany"
        Me.DealerCompany.Size = New System.Drawing.Size(277, 20)
        Me.DealerCompany.TabIndex = 13
        Me.DealerCompany.Tag = "Required"
        '
        'DealerCompanyLabel
        '
        Me.DealerCompanyLabel.AutoSize = True
        Me.DealerCompanyLabel.Location = New System.Drawing.Point(48, 48)
        Me.DealerCompanyLabel.Name = "DealerCompanyLabel"
        Me.DealerCompanyLabel.Size = New System.Drawing.Size(58, 13)
        Me.DealerCompanyLabel.TabIndex = 24
        Me.DealerCompanyLabel.Text = "Contact No"
        '
        'SerialNumber
        '
        Me.SerialNumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SerialNumber.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.SerialNumber.Location = New System.Drawing.Point(145, 19)
        Me.SerialNumber.Name = "SerialNumber"
        Me.SerialNumber.Size = New System.Drawing.Size(277, 20)
        Me.SerialNumber.TabIndex = 12
        Me.SerialNumber.Tag = "Required"
        '
        'SerialNumberLabel
        '
        Me.SerialNumberLabel.AutoSize = True
        Me.SerialNumberLabel.Location = New System.Drawing.Point(48, 22)
        Me.SerialNumberLabel.Name = "SerialNumberLabel"
        Me.SerialNumberLabel.Size = New System.Drawing.Size(57, 13)
        Me.SerialNumberLabel.TabIndex = 22
        Me.SerialNumberLabel.Text = "Dealer Name"
        '
        'OnlineGroup
        '
        Me.OnlineGroup.Controls.Add(Me.SecurityCode)
        Me.OnlineGroup.Controls.Add(Me.SecurityCodeLabel)
        Me.OnlineGroup.Controls.Add(Me.StatusLabel)
        Me.OnlineGroup.Controls.Add(Me.Password)
        Me.OnlineGroup.Controls.Add(Me.UserName)
        Me.OnlineGroup.Controls.Add(Me.PasswordLabel)
        Me.OnlineGroup.Controls.Add(Me.UserNameLabel)
        Me.OnlineGroup.Dock = System.Windows.Forms.DockStyle.Top
        Me.OnlineGroup.Location = New System.Drawing.Point(0, 476)
        Me.OnlineGroup.Name = "OnlineGroup"
        Me.OnlineGroup.Size = New System.Drawing.Size(484, 130)
        Me.OnlineGroup.TabIndex = 21
        Me.OnlineGroup.TabStop = False
        Me.OnlineGroup.Text = "ONLINE UPDATE"
        '
        'SecurityCode
        '
        Me.SecurityCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SecurityCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.SecurityCode.Location = New System.Drawing.Point(146, 96)
        Me.SecurityCode.Name = "SecurityCode"
        Me.SecurityCode.Size = New System.Drawing.Size(276, 20)
        Me.SecurityCode.TabIndex = 32
        Me.SecurityCode.Tag = ""
        '
        'SecurityCodeLabel
        '
        Me.SecurityCodeLabel.AutoSize = True
        Me.SecurityCodeLabel.Location = New System.Drawing.Point(49, 99)
        Me.SecurityCodeLabel.Name = "SecurityCodeLabel"
        Me.SecurityCodeLabel.Size = New System.Drawing.Size(80, 13)
        Me.SecurityCodeLabel.TabIndex = 31
        Me.SecurityCodeLabel.Text = "Security Code"
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.StatusLabel.Location = New System.Drawing.Point(144, 24)
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(56, 16)
        Me.StatusLabel.TabIndex = 30
        Me.StatusLabel.Text = "Status"
        Me.StatusLabel.Visible = False
        '
        'Password
        '
        Me.Password.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Password.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Password.Location = New System.Drawing.Point(147, 70)
        Me.Password.Name = "Password"
        Me.Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Password.Size = New System.Drawing.Size(276, 20)
        Me.Password.TabIndex = 28
        Me.Password.Tag = ""
        '
        'UserName
        '
        Me.UserName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.UserName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.UserName.Location = New System.Drawing.Point(147, 43)
        Me.UserName.Name = "UserName"
        Me.UserName.Size = New System.Drawing.Size(276, 20)
        Me.UserName.TabIndex = 27
        Me.UserName.Tag = ""
        '
        'PasswordLabel
        '
        Me.PasswordLabel.AutoSize = True
        Me.PasswordLabel.Location = New System.Drawing.Point(49, 69)
        Me.PasswordLabel.Name = "PasswordLabel"
        Me.PasswordLabel.Size = New System.Drawing.Size(60, 13)
        Me.PasswordLabel.TabIndex = 26
        Me.PasswordLabel.Text = "Password:"
        '
        'UserNameLabel
        '
        Me.UserNameLabel.AutoSize = True
        Me.UserNameLabel.Location = New System.Drawing.Point(49, 42)
        Me.UserNameLabel.Name = "UserNameLabel"
        Me.UserNameLabel.Size = New System.Drawing.Size(62, 13)
        Me.UserNameLabel.TabIndex = 25
        Me.UserNameLabel.Text = "User Name:"
        '
        'ButtonPanel
        '
        Me.ButtonPanel.Controls.Add(Me.btncancel)
        Me.ButtonPanel.Controls.Add(Me.btnActivate)
        Me.ButtonPanel.Controls.Add(Me.btnGenFile)
        Me.ButtonPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonPanel.Location = New System.Drawing.Point(0, 600)
        Me.ButtonPanel.Name = "ButtonPanel"
        Me.ButtonPanel.Size = New System.Drawing.Size(484, 37)
        Me.ButtonPanel.TabIndex = 24
        '
        'btncancel
        '
        Me.btncancel.Dock = System.Windows.Forms.DockStyle.Right
        Me.btncancel.Location = New System.Drawing.Point(103, 0)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(96, 37)
        Me.btncancel.TabIndex = 17
        Me.btncancel.Text = "Cancel"
        Me.btncancel.UseVisualStyleBackColor = True
        '
        'btnActivate
        '
        Me.btnActivate.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnActivate.Location = New System.Drawing.Point(199, 0)
        Me.btnActivate.Name = "btnActivate"
        Me.btnActivate.Size = New System.Drawing.Size(114, 37)
        Me.btnActivate.TabIndex = 29
        Me.btnActivate.Text = "Free Activate"
        Me.btnActivate.UseVisualStyleBackColor = True
        '
        'btnGenFile
        '
        Me.btnGenFile.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnGenFile.Location = New System.Drawing.Point(313, 0)
        Me.btnGenFile.Name = "btnGenFile"
        Me.btnGenFile.Size = New System.Drawing.Size(171, 37)
        Me.btnGenFile.TabIndex = 16
        Me.btnGenFile.Text = "Generate File"
        Me.btnGenFile.UseVisualStyleBackColor = True
        '
        'FormRequest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(484, 637)
        Me.Controls.Add(Me.ButtonPanel)
        Me.Controls.Add(Me.OnlineGroup)
        Me.Controls.Add(Me.ContactGroup)
        Me.Controls.Add(Me.BusinessGroup)
        Me.Name = "FormRequest"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Request License"
        Me.BusinessGroup.ResumeLayout(False)
        Me.BusinessGroup.PerformLayout()
        Me.ContactGroup.ResumeLayout(False)
        Me.ContactGroup.PerformLayout()
        Me.OnlineGroup.ResumeLayout(False)
        Me.OnlineGroup.PerformLayout()
        Me.ButtonPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BusinessGroup As System.Windows.Forms.GroupBox
    Friend WithEvents Website As System.Windows.Forms.TextBox
    Friend WithEvents WebsiteLabel As System.Windows.Forms.Label
    Friend WithEvents Email As System.Windows.Forms.TextBox
    Friend WithEvents EmailLabel As System.Windows.Forms.Label
    Friend WithEvents Fax As System.Windows.Forms.TextBox
    Friend WithEvents FaxLabel As System.Windows.Forms.Label
    Friend WithEvents Telephone As System.Windows.Forms.TextBox
    Friend WithEvents TelephoneLabel As System.Windows.Forms.Label
    Friend WithEvents Address4 As System.Windows.Forms.TextBox
    Friend WithEvents Address3 As System.Windows.Forms.TextBox
    Friend WithEvents Address2 As System.Windows.Forms.TextBox
    Friend WithEvents Address1 As System.Windows.Forms.TextBox
    Friend WithEvents AddressLabel As System.Windows.Forms.Label
    Friend WithEvents RocNumber As System.Windows.Forms.TextBox
    Friend WithEvents RocNumberLabel As System.Windows.Forms.Label
    Friend WithEvents CompanyName As System.Windows.Forms.TextBox
    Friend WithEvents CompanyNameLabel As System.Windows.Forms.Label
    Friend WithEvents Contact As System.Windows.Forms.TextBox
    Friend WithEvents ContactLabel As System.Windows.Forms.Label
    Friend WithEvents ContactGroup As System.Windows.Forms.GroupBox
    Friend WithEvents DealerContact As System.Windows.Forms.TextBox
    Friend WithEvents DealerContactLabel As System.Windows.Forms.Label
    Friend WithEvents DealerCompany As System.Windows.Forms.TextBox
    Friend WithEvents DealerCompanyLabel As System.Windows.Forms.Label
    Friend WithEvents SerialNumber As System.Windows.Forms.TextBox
    Friend WithEvents SerialNumberLabel As System.Windows.Forms.Label
    Friend WithEvents RegistrationId As System.Windows.Forms.TextBox
    Friend WithEvents RegistrationIdLabel As System.Windows.Forms.Label
    Friend WithEvents BusinessNature As System.Windows.Forms.ComboBox
    Friend WithEvents BusinessNatureLabel As System.Windows.Forms.Label
    Friend WithEvents OnlineGroup As System.Windows.Forms.GroupBox
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents Password As System.Windows.Forms.TextBox
    Friend WithEvents UserName As System.Windows.Forms.TextBox
    Friend WithEvents PasswordLabel As System.Windows.Forms.Label
    Friend WithEvents UserNameLabel As System.Windows.Forms.Label
    Friend WithEvents ButtonPanel As System.Windows.Forms.Panel
    Private WithEvents btncancel As System.Windows.Forms.Button
    Private WithEvents btnActivate As System.Windows.Forms.Button
    Private WithEvents btnGenFile As System.Windows.Forms.Button
    Friend WithEvents SecurityCode As System.Windows.Forms.TextBox
    Friend WithEvents SecurityCodeLabel As System.Windows.Forms.Label
End Class
