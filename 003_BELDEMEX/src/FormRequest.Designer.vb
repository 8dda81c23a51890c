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
        Me.components = New System.ComponentModel.Container
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.cboBusinessNature = New System.Windows.Forms.ComboBox
        Me.bsLicenseDataSet = New System.Windows.Forms.BindingSource(Me.components)
        Me.LicenseDataSet = New System.Data.DataSet
        Me.LicenseInfo = New System.Data.DataTable
        Me.DataColumn1 = New System.Data.DataColumn
        Me.DataColumn2 = New System.Data.DataColumn
        Me.DataColumn3 = New System.Data.DataColumn
        Me.DataColumn4 = New System.Data.DataColumn
        Me.DataColumn5 = New System.Data.DataColumn
        Me.DataColumn6 = New System.Data.DataColumn
        Me.DataColumn7 = New System.Data.DataColumn
        Me.DataColumn8 = New System.Data.DataColumn
        Me.DataColumn9 = New System.Data.DataColumn
        Me.DataColumn10 = New System.Data.DataColumn
        Me.DataColumn11 = New System.Data.DataColumn
        Me.DataColumn12 = New System.Data.DataColumn
        Me.DataColumn13 = New System.Data.DataColumn
        Me.DataColumn14 = New System.Data.DataColumn
        Me.DataColumn15 = New System.Data.DataColumn
        Me.DataColumn16 = New System.Data.DataColumn
        Me.DataColumn17 = New System.Data.DataColumn
        Me.DataColumn18 = New System.Data.DataColumn
        Me.DataColumn19 = New System.Data.DataColumn
        Me.DataColumn20 = New System.Data.DataColumn
        Me.DataColumn21 = New System.Data.DataColumn
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtSerialNo = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtContact = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtWebsite = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtFax = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtTelephone = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtAdd4 = New System.Windows.Forms.TextBox
        Me.txtAdd3 = New System.Windows.Forms.TextBox
        Me.txtAdd2 = New System.Windows.Forms.TextBox
        Me.txtAdd1 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtRocNo = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtCompanyName = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtDealercontact = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtDealerCompany = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btncancel = New System.Windows.Forms.Button
        Me.btnGenFile = New System.Windows.Forms.Button
        Me.btnDeactivate = New System.Windows.Forms.Button
        Me.GroupBox6.SuspendLayout()
        CType(Me.bsLicenseDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LicenseDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LicenseInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.cboBusinessNature)
        Me.GroupBox6.Controls.Add(Me.Label7)
        Me.GroupBox6.Controls.Add(Me.txtSerialNo)
        Me.GroupBox6.Controls.Add(Me.Label2)
        Me.GroupBox6.Controls.Add(Me.txtContact)
        Me.GroupBox6.Controls.Add(Me.Label1)
        Me.GroupBox6.Controls.Add(Me.txtWebsite)
        Me.GroupBox6.Controls.Add(Me.Label17)
        Me.GroupBox6.Controls.Add(Me.txtEmail)
        Me.GroupBox6.Controls.Add(Me.Label23)
        Me.GroupBox6.Controls.Add(Me.txtFax)
        Me.GroupBox6.Controls.Add(Me.Label21)
        Me.GroupBox6.Controls.Add(Me.txtTelephone)
        Me.GroupBox6.Controls.Add(Me.Label22)
        Me.GroupBox6.Controls.Add(Me.txtAdd4)
        Me.GroupBox6.Controls.Add(Me.txtAdd3)
        Me.GroupBox6.Controls.Add(Me.txtAdd2)
        Me.GroupBox6.Controls.Add(Me.txtAdd1)
        Me.GroupBox6.Controls.Add(Me.Label18)
        Me.GroupBox6.Controls.Add(Me.txtRocNo)
        Me.GroupBox6.Controls.Add(Me.Label15)
        Me.GroupBox6.Controls.Add(Me.txtCompanyName)
        Me.GroupBox6.Controls.Add(Me.Label16)
        Me.GroupBox6.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox6.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(491, 371)
        Me.GroupBox6.TabIndex = 6
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Registration Details"
        '
        'cboBusinessNature
        '
        Me.cboBusinessNature.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboBusinessNature.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboBusinessNature.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cboBusinessNature.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsLicenseDataSet, "Business", True))
        Me.cboBusinessNature.FormattingEnabled = True
        Me.cboBusinessNature.Items.AddRange(New Object() {"Apparel", "Bakery & Deli", "Book Store", "Cafes / Kopitiam", "Computer", "Convenience Store", "Department Store", "Gift and Souvenier", "Handphone & Communication", "Fashion / Boutique", "Hardware", "Minimarket", "Music Store", "Pet Shop", "Pharmacy", "Pub & Bistro", "Retail Shop", "Restaurant ", "Spa and Beauty Saloon", "Stationery", "Supermarket", "Watch & Quartz", "Workshop", "Other"})
        Me.cboBusinessNature.Location = New System.Drawing.Point(145, 341)
        Me.cboBusinessNature.Name = "cboBusinessNature"
        Me.cboBusinessNature.Size = New System.Drawing.Size(278, 21)
        Me.cboBusinessNature.TabIndex = 12
        '
        'bsLicenseDataSet
        '
        Me.bsLicenseDataSet.DataMember = "LicenseInfo"
        Me.bsLicenseDataSet.DataSource = Me.LicenseDataSet
        '
        'LicenseDataSet
        '
        Me.LicenseDataSet.DataSetName = "LicenseRequest"
        Me.LicenseDataSet.Tables.AddRange(New System.Data.DataTable() {Me.LicenseInfo})
        '
        'LicenseInfo
        '
        Me.LicenseInfo.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn3, Me.DataColumn4, Me.DataColumn5, Me.DataColumn6, Me.DataColumn7, Me.DataColumn8, Me.DataColumn9, Me.DataColumn10, Me.DataColumn11, Me.DataColumn12, Me.DataColumn13, Me.DataColumn14, Me.DataColumn15, Me.DataColumn16, Me.DataColumn17, Me.DataColumn18, Me.DataColumn19, Me.DataColumn20, Me.DataColumn21})
        Me.LicenseInfo.TableName = "LicenseInfo"
        '
        'DataColumn1
        '
        Me.DataColumn1.AllowDBNull = False
        Me.DataColumn1.Caption = "RegKey"
        Me.DataColumn1.ColumnName = "RegKey"
        Me.DataColumn1.DefaultValue = "0"
        Me.DataColumn1.MaxLength = 50
        '
        'DataColumn2
        '
        Me.DataColumn2.AllowDBNull = False
        Me.DataColumn2.Caption = "CompanyName"
        Me.DataColumn2.ColumnName = "CompanyName"
        Me.DataColumn2.DefaultValue = ""
        Me.DataColumn2.MaxLength = 100
        '
        'DataColumn3
        '
        Me.DataColumn3.AllowDBNull = False
        Me.DataColumn3.Caption = "CompanyRoc"
        Me.DataColumn3.ColumnName = "CompanyRoc"
        Me.DataColumn3.DefaultValue = ""
        Me.DataColumn3.MaxLength = 50
        '
        'DataColumn4
        '
        Me.DataColumn4.AllowDBNull = False
        Me.DataColumn4.Caption = "Address1"
        Me.DataColumn4.ColumnName = "Address1"
        Me.DataColumn4.DefaultValue = ""
        Me.DataColumn4.MaxLength = 100
        '
        'DataColumn5
        '
        Me.DataColumn5.Caption = "Address2"
        Me.DataColumn5.ColumnName = "Address2"
        Me.DataColumn5.DefaultValue = ""
        Me.DataColumn5.MaxLength = 100
        '
        'DataColumn6
        '
        Me.DataColumn6.Caption = "Address3"
        Me.DataColumn6.ColumnName = "Address3"
        Me.DataColumn6.DefaultValue = ""
        Me.DataColumn6.MaxLength = 100
        '
        'DataColumn7
        '
        Me.DataColumn7.Caption = "Address4"
        Me.DataColumn7.ColumnName = "Address4"
        Me.DataColumn7.DefaultValue = ""
        '
        'DataColumn8
        '
        Me.DataColumn8.Caption = "Telephone"
        Me.DataColumn8.ColumnName = "Telephone"
        Me.DataColumn8.DefaultValue = ""
        Me.DataColumn8.MaxLength = 50
        '
        'DataColumn9
        '
        Me.DataColumn9.Caption = "Fax"
        Me.DataColumn9.ColumnName = "Fax"
        Me.DataColumn9.DefaultValue = ""
        Me.DataColumn9.MaxLength = 50
        '
        'DataColumn10
        '
        Me.DataColumn10.Caption = "Email"
        Me.DataColumn10.ColumnName = "Email"
        Me.DataColumn10.DefaultValue = ""
        Me.DataColumn10.MaxLength = 50
        '
        'DataColumn11
        '
        Me.DataColumn11.Caption = "Website"
        Me.DataColumn11.ColumnName = "Website"
        Me.DataColumn11.DefaultValue = ""
        Me.DataColumn11.MaxLength = 100
        '
        'DataColumn12
        '
        Me.DataColumn12.AllowDBNull = False
        Me.DataColumn12.Caption = "ContactPerson"
        Me.DataColumn12.ColumnName = "ContactPerson"
        Me.DataColumn12.DefaultValue = ""
        Me.DataColumn12.MaxLength = 100
        '
        'DataColumn13
        '
        Me.DataColumn13.AllowDBNull = False
        Me.DataColumn13.Caption = "Business"
        Me.DataColumn13.ColumnName = "Business"
        Me.DataColumn13.DefaultValue = ""
        Me.DataColumn13.MaxLength = 100
        '
        'DataColumn14
        '
        Me.DataColumn14.AllowDBNull = False
        Me.DataColumn14.Caption = "SerialKey"
        Me.DataColumn14.ColumnName = "SerialKey"
        Me.DataColumn14.DefaultValue = ""
        Me.DataColumn14.MaxLength = 50
        '
        'DataColumn15
        '
        Me.DataColumn15.AllowDBNull = False
        Me.DataColumn15.Caption = "DealerContact"
        Me.DataColumn15.ColumnName = "DealerContact"
        Me.DataColumn15.DefaultValue = ""
        Me.DataColumn15.MaxLength = 50
        '
        'DataColumn16
        '
        Me.DataColumn16.AllowDBNull = False
        Me.DataColumn16.Caption = "DealerCompany"
        Me.DataColumn16.ColumnName = "DealerCompany"
        Me.DataColumn16.DefaultValue = ""
        Me.DataColumn16.MaxLength = 100
        '
        'DataColumn17
        '
        Me.DataColumn17.Caption = "DealerTelephone"
        Me.DataColumn17.ColumnName = "DealerTelephone"
        Me.DataColumn17.DefaultValue = ""
        Me.DataColumn17.MaxLength = 50
        '
        'DataColumn18
        '
        Me.DataColumn18.Caption = "DealerFax"
        Me.DataColumn18.ColumnName = "DealerFax"
        Me.DataColumn18.DefaultValue = ""
        Me.DataColumn18.MaxLength = 50
        '
        'DataColumn19
        '
        Me.DataColumn19.Caption = "DealerEmail"
        Me.DataColumn19.ColumnName = "DealerEmail"
        Me.DataColumn19.DefaultValue = ""
        Me.DataColumn19.MaxLength = 50
        '
        'DataColumn20
        '
        Me.DataColumn20.Caption = "DealerWebsite"
        Me.DataColumn20.ColumnName = "DealerWebsite"
        Me.DataColumn20.DefaultValue = ""
        Me.DataColumn20.MaxLength = 100
        '
        'DataColumn21
        '
        Me.DataColumn21.AllowDBNull = False
        Me.DataColumn21.Caption = "SignatureID"
        Me.DataColumn21.ColumnName = "SignatureID"
        Me.DataColumn21.DefaultValue = ""
        Me.DataColumn21.MaxLength = 150
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(48, 344)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(84, 13)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "Business Nature"
        '
        'txtSerialNo
        '
        Me.txtSerialNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSerialNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSerialNo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsLicenseDataSet, "SerialKey", True))
        Me.txtSerialNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSerialNo.Location = New System.Drawing.Point(146, 35)
        Me.txtSerialNo.Name = "txtSerialNo"
        Me.txtSerialNo.Size = New System.Drawing.Size(277, 22)
        Me.txtSerialNo.TabIndex = 0
        Me.txtSerialNo.Tag = "-1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(4, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(136, 16)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Product Serial Key"
        '
        'txtContact
        '
        Me.txtContact.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtContact.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtContact.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsLicenseDataSet, "ContactPerson", True))
        Me.txtContact.Location = New System.Drawing.Point(145, 312)
        Me.txtContact.Name = "txtContact"
        Me.txtContact.Size = New System.Drawing.Size(277, 20)
        Me.txtContact.TabIndex = 11
        Me.txtContact.Tag = "-1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(48, 315)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 13)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Contact Person"
        '
        'txtWebsite
        '
        Me.txtWebsite.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtWebsite.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsLicenseDataSet, "website", True))
        Me.txtWebsite.Location = New System.Drawing.Point(145, 286)
        Me.txtWebsite.Name = "txtWebsite"
        Me.txtWebsite.Size = New System.Drawing.Size(277, 20)
        Me.txtWebsite.TabIndex = 10
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(49, 289)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(46, 13)
        Me.Label17.TabIndex = 18
        Me.Label17.Text = "Website"
        '
        'txtEmail
        '
        Me.txtEmail.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtEmail.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsLicenseDataSet, "Email", True))
        Me.txtEmail.Location = New System.Drawing.Point(145, 264)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(277, 20)
        Me.txtEmail.TabIndex = 9
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(48, 267)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(32, 13)
        Me.Label23.TabIndex = 16
        Me.Label23.Text = "Email"
        '
        'txtFax
        '
        Me.txtFax.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFax.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsLicenseDataSet, "Fax", True))
        Me.txtFax.Location = New System.Drawing.Point(145, 241)
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(277, 20)
        Me.txtFax.TabIndex = 8
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(48, 244)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(24, 13)
        Me.Label21.TabIndex = 14
        Me.Label21.Text = "Fax"
        '
        'txtTelephone
        '
        Me.txtTelephone.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTelephone.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTelephone.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsLicenseDataSet, "Telephone", True))
        Me.txtTelephone.Location = New System.Drawing.Point(145, 215)
        Me.txtTelephone.Name = "txtTelephone"
        Me.txtTelephone.Size = New System.Drawing.Size(277, 20)
        Me.txtTelephone.TabIndex = 7
        Me.txtTelephone.Tag = "-1"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(48, 218)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(58, 13)
        Me.Label22.TabIndex = 12
        Me.Label22.Text = "Telephone"
        '
        'txtAdd4
        '
        Me.txtAdd4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAdd4.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsLicenseDataSet, "Address4", True))
        Me.txtAdd4.Location = New System.Drawing.Point(145, 189)
        Me.txtAdd4.Name = "txtAdd4"
        Me.txtAdd4.Size = New System.Drawing.Size(277, 20)
        Me.txtAdd4.TabIndex = 6
        Me.txtAdd4.Tag = ""
        '
        'txtAdd3
        '
        Me.txtAdd3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAdd3.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsLicenseDataSet, "Address3", True))
        Me.txtAdd3.Location = New System.Drawing.Point(145, 163)
        Me.txtAdd3.Name = "txtAdd3"
        Me.txtAdd3.Size = New System.Drawing.Size(277, 20)
        Me.txtAdd3.TabIndex = 5
        Me.txtAdd3.Tag = ""
        '
        'txtAdd2
        '
        Me.txtAdd2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAdd2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsLicenseDataSet, "Address2", True))
        Me.txtAdd2.Location = New System.Drawing.Point(145, 137)
        Me.txtAdd2.Name = "txtAdd2"
        Me.txtAdd2.Size = New System.Drawing.Size(277, 20)
        Me.txtAdd2.TabIndex = 4
        Me.txtAdd2.Tag = ""
        '
        'txtAdd1
        '
        Me.txtAdd1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtAdd1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAdd1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsLicenseDataSet, "Address1", True))
        Me.txtAdd1.Location = New System.Drawing.Point(145, 111)
        Me.txtAdd1.Name = "txtAdd1"
        Me.txtAdd1.Size = New System.Drawing.Size(277, 20)
        Me.txtAdd1.TabIndex = 3
        Me.txtAdd1.Tag = "-1"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(48, 114)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(45, 13)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "Address"
        '
        'txtRocNo
        '
        Me.txtRocNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtRocNo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRocNo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsLicenseDataSet, "CompanyRoc", True))
        Me.txtRocNo.Location = New System.Drawing.Point(145, 88)
        Me.txtRocNo.Name = "txtRocNo"
        Me.txtRocNo.Size = New System.Drawing.Size(277, 20)
        Me.txtRocNo.TabIndex = 2
        Me.txtRocNo.Tag = "-1"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(48, 91)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(47, 13)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "ROC No"
        '
        'txtCompanyName
        '
        Me.txtCompanyName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtCompanyName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCompanyName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsLicenseDataSet, "CompanyName", True))
        Me.txtCompanyName.Location = New System.Drawing.Point(145, 65)
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.Size = New System.Drawing.Size(277, 20)
        Me.txtCompanyName.TabIndex = 1
        Me.txtCompanyName.Tag = "-1"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(48, 65)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(82, 13)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Company Name"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBox4)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.TextBox3)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.TextBox2)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtDealercontact)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtDealerCompany)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 371)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(491, 182)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dealer Info"
        '
        'TextBox4
        '
        Me.TextBox4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox4.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsLicenseDataSet, "DealerWebsite", True))
        Me.TextBox4.Location = New System.Drawing.Point(145, 151)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(277, 20)
        Me.TextBox4.TabIndex = 18
        Me.TextBox4.Tag = ""
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(49, 154)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 13)
        Me.Label6.TabIndex = 34
        Me.Label6.Text = "Website"
        '
        'TextBox3
        '
        Me.TextBox3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox3.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsLicenseDataSet, "DealerEmail", True))
        Me.TextBox3.Location = New System.Drawing.Point(145, 125)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(277, 20)
        Me.TextBox3.TabIndex = 17
        Me.TextBox3.Tag = ""
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(48, 128)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(32, 13)
        Me.Label9.TabIndex = 32
        Me.Label9.Text = "Email"
        '
        'TextBox1
        '
        Me.TextBox1.CausesValidation = False
        Me.TextBox1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsLicenseDataSet, "DealerFax", True))
        Me.TextBox1.Location = New System.Drawing.Point(145, 99)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(277, 20)
        Me.TextBox1.TabIndex = 16
        Me.TextBox1.Tag = ""
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(49, 102)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 13)
        Me.Label5.TabIndex = 30
        Me.Label5.Text = "Fax"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsLicenseDataSet, "DealerTelephone", True))
        Me.TextBox2.Location = New System.Drawing.Point(145, 73)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(277, 20)
        Me.TextBox2.TabIndex = 15
        Me.TextBox2.Tag = "-1"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(49, 76)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 13)
        Me.Label8.TabIndex = 29
        Me.Label8.Text = "Telephone"
        '
        'txtDealercontact
        '
        Me.txtDealercontact.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtDealercontact.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDealercontact.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsLicenseDataSet, "DealerContact", True))
        Me.txtDealercontact.Location = New System.Drawing.Point(145, 49)
        Me.txtDealercontact.Name = "txtDealercontact"
        Me.txtDealercontact.Size = New System.Drawing.Size(277, 20)
        Me.txtDealercontact.TabIndex = 14
        Me.txtDealercontact.Tag = "-1"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(48, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 13)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "Contact Person"
        '
        'txtDealerCompany
        '
        Me.txtDealerCompany.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtDealerCompany.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDealerCompany.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.bsLicenseDataSet, "DealerCompany", True))
        Me.txtDealerCompany.Location = New System.Drawing.Point(145, 23)
        Me.txtDealerCompany.Name = "txtDealerCompany"
        Me.txtDealerCompany.Size = New System.Drawing.Size(277, 20)
        Me.txtDealerCompany.TabIndex = 13
        Me.txtDealerCompany.Tag = "-1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(48, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 13)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Company"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnDeactivate)
        Me.Panel1.Controls.Add(Me.btncancel)
        Me.Panel1.Controls.Add(Me.btnGenFile)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 553)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(491, 43)
        Me.Panel1.TabIndex = 24
        '
        'btncancel
        '
        Me.btncancel.Dock = System.Windows.Forms.DockStyle.Right
        Me.btncancel.Location = New System.Drawing.Point(224, 0)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(96, 43)
        Me.btncancel.TabIndex = 17
        Me.btncancel.Text = "Cancel"
        Me.btncancel.UseVisualStyleBackColor = True
        '
        'btnGenFile
        '
        Me.btnGenFile.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnGenFile.Location = New System.Drawing.Point(320, 0)
        Me.btnGenFile.Name = "btnGenFile"
        Me.btnGenFile.Size = New System.Drawing.Size(171, 43)
        Me.btnGenFile.TabIndex = 16
        Me.btnGenFile.Text = "Generate License Request File"
        Me.btnGenFile.UseVisualStyleBackColor = True
        '
        'btnDeactivate
        '
        Me.btnDeactivate.Location = New System.Drawing.Point(65, 10)
        Me.btnDeactivate.Name = "btnDeactivate"
        Me.btnDeactivate.Size = New System.Drawing.Size(109, 23)
        Me.btnDeactivate.TabIndex = 18
        Me.btnDeactivate.Text = "Deactivate Agent"
        Me.btnDeactivate.UseVisualStyleBackColor = True
        Me.btnDeactivate.Visible = False
        '
        'FormRequest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(491, 595)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox6)
        Me.KeyPreview = True
        Me.Name = "FormRequest"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SMART - Generate License Registration File"
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.bsLicenseDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LicenseDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LicenseInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents txtWebsite As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtFax As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtTelephone As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtAdd4 As System.Windows.Forms.TextBox
    Friend WithEvents txtAdd3 As System.Windows.Forms.TextBox
    Friend WithEvents txtAdd2 As System.Windows.Forms.TextBox
    Friend WithEvents txtAdd1 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtRocNo As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtCompanyName As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtContact As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDealercontact As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDealerCompany As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSerialNo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboBusinessNature As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents btncancel As System.Windows.Forms.Button
    Private WithEvents btnGenFile As System.Windows.Forms.Button
    Friend WithEvents bsLicenseDataSet As System.Windows.Forms.BindingSource
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LicenseDataSet As System.Data.DataSet
    Friend WithEvents LicenseInfo As System.Data.DataTable
    Friend WithEvents DataColumn1 As System.Data.DataColumn
    Friend WithEvents DataColumn2 As System.Data.DataColumn
    Friend WithEvents DataColumn3 As System.Data.DataColumn
    Friend WithEvents DataColumn4 As System.Data.DataColumn
    Friend WithEvents DataColumn5 As System.Data.DataColumn
    Friend WithEvents DataColumn6 As System.Data.DataColumn
    Friend WithEvents DataColumn7 As System.Data.DataColumn
    Friend WithEvents DataColumn8 As System.Data.DataColumn
    Friend WithEvents DataColumn9 As System.Data.DataColumn
    Friend WithEvents DataColumn10 As System.Data.DataColumn
    Friend WithEvents DataColumn11 As System.Data.DataColumn
    Friend WithEvents DataColumn12 As System.Data.DataColumn
    Friend WithEvents DataColumn13 As System.Data.DataColumn
    Friend WithEvents DataColumn14 As System.Data.DataColumn
    Friend WithEvents DataColumn15 As System.Data.DataColumn
    Friend WithEvents DataColumn16 As System.Data.DataColumn
    Friend WithEvents DataColumn17 As System.Data.DataColumn
    Friend WithEvents DataColumn18 As System.Data.DataColumn
    Friend WithEvents DataColumn19 As System.Data.DataColumn
    Friend WithEvents DataColumn20 As System.Data.DataColumn
    Friend WithEvents DataColumn21 As System.Data.DataColumn
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnDeactivate As System.Windows.Forms.Button
End Class
