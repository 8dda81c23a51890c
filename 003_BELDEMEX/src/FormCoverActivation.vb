Imports System.IO

Imports RemObjects.SDK
Imports RemObjects.SDK.Types

Imports GalleFen

''' <summary>
''' Cover activation dialog. It uses the KeyCheck and SmartLicenseManager the caller passes in, so a
''' successful activation changes the caller's license objects.
''' </summary>
Public Class FormCoverActivation
    Dim MyFunction As SmartLib = New SmartLib()

    Dim nResult As DialogResult                 'Return Dialog Result on close event.
    Dim LicenseAgent As SmartLicenseAgent = New SmartLicenseAgent()
    Dim iProductCode As Integer
    Dim Kc As KeyCheck                          'To hold Dynamic Serial Key Object from Call
    Dim LicenseManager As SmartLicenseManager   'To hold License Manager Object from Call


    ''' <summary>
    ''' CreateKc runs before InitializeComponent. The license agent is only initialised later, in
    ''' the Shown handler.
    ''' </summary>
    Public Sub New(ByRef objKc As KeyCheck, ByRef LicManager As SmartLicenseManager)
        LicenseAgent.CreateKc()
        Kc = objKc
        LicenseManager = LicManager
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub FormCoverActivation_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        LicenseAgent.InitLicenseAgent()
        ' Stays Cancel unless something sets it. Every close goes through Me.Dispose.
        nResult = DialogResult.Cancel               'Default Dialog Result if User choose Cancel / Close
        MyFunction.SetTextBoxBackColor(Me, Color.Yellow)
        txtCoverSerialKey.Focus()

        lblProductActivation.Text = LicenseManager.SmartLicInfo.ProductName + " - Cover Activation"

        If LicenseManager.SmartLicInfo.ProductIsVoid = True Then
            lblProductSerialKey.Text = LicenseManager.SmartLicInfo.ProductSerialKey + "(Void)"
        Else
            lblProductSerialKey.Text = LicenseManager.SmartLicInfo.ProductSerialKey
        End If

        'Check Cover Details
        If LicenseManager.SmartLicInfo.CoverProductSerialKey = "" Then
            lblCoverSerialKey.Text = "No Cover Activation"
            lblCoverExpiry.Text = ""
        Else
            lblCoverSerialKey.Text = LicenseManager.SmartLicInfo.CoverProductSerialKey
            lblCoverExpiry.Text = LicenseManager.SmartLicInfo.CoverExpiryDate
        End If

        ' A cover is checked against the product serial key, so with no product key both
        ' activation buttons are disabled.
        If lblProductSerialKey.Text = "" Then
            lblProductSerialKey.Text = "No Product Activation"
            btnOnlineActivation.Enabled = False
            btnOfflineActivation.Enabled = False
        End If

    End Sub

    Private Sub buttonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonClose.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        OpenFileDialog.InitialDirectory = Application.StartupPath
        If OpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtLicenseFile.Text = OpenFileDialog.FileName
        End If

        ' The file is opened and closed at once. The only effect is an exception if the chosen
        ' file cannot be opened.
        If Not txtLicenseFile.Text = "" Then
            Dim sr As StreamReader = File.OpenText(txtLicenseFile.Text)
            sr.Close()
        End If
    End Sub

    Private Sub btnOnlineActivation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOnlineActivation.Click
        ' The blank checks run before any server contact.
        If txtCoverSerialKey.Text = "" Then
            MessageBox.Show("Cover Serial Key cannot be Blank.", "Cover Activation", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtCoverSerialKey.Focus()
            Exit Sub
        End If

        If txtCoverSecurityCode.Text = "" Then
            txtCoverSecurityCode.Focus()
            MessageBox.Show("Cover Security Code cannot be Blank.", "Cover Activation", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Try
            ' The socket setup and the login must both succeed before the key check. Any exception
            ' from these or from the later download steps lands in the single catch below.
            SmartIMSSocket.Instance.InitSocketInstance(String.Format("{0}:{1}/bin", "http://activation.example", "8000"))

            If SmartIMSSocket.Instance.LoginWithEncryptPassword("LICENSE", "YOUR_ENCRYPTED_PASSWORD", "SmartLicense") = False Then
                MsgBox("Login to Activation Server Failed")
                Exit Sub
            End If

            'Checking the Cover Serial Key to find Out the Product Code
            If LicenseAgent.CheckCoverSerialKey(LicenseManager.SmartLicInfo.ProductSerialKey, txtCoverSerialKey.Text, txtCoverSecurityCode.Text) = True Then
                '!!!!!- The user input serial key and security code is valid -!!!!!
                If LicenseAgent.CheckIsNewCoverKey(LicenseManager.SmartLicInfo.ProductSerialKey, txtCoverSerialKey.Text) = True Then

                    '!!!!!- It is New Cover Product Key. Select and Download from Activation SErver -!!!!!

                    '------------------ Retrieve License File from Activation Server ---------------------------------

                    RetrieveCoverLicenseFile()

                End If

            End If

        Catch ex As Exception
            MsgBox("Error Connectiong to Smart Activation Server." + vbNewLine + "Please Check Internet Connection", MsgBoxStyle.Critical, "Smart Cover Online Activation")
        End Try
    End Sub


    ''' <summary>
    ''' The same FileNameEncrypt value names the file on the server and the local copy under
    ''' LICENSE_DIRECTORY.
    ''' </summary>
    Private Sub RetrieveCoverLicenseFile()
        '!!!!!- Only Call IMS Server to Retrive License File after it had been Sent to Socket Server --!!!!!

        Dim LicenseFile As Binary                                       'To hold License File come from the Activation On Demand Request.
        Dim FileNameEncrypt As String = String.Empty                    'To hold the License File ASCII from Activation On Demand Request.

        '------------- Encrypt the file name with encryption key to get the file ascii to download from OnDemand --------------------------
        SmartConnectionLib.Instance.SmartDynamicSQL.LicenseFileEncrypt(txtCoverSerialKey.Text, FileNameEncrypt)


        '----------------- Connect to the Server to check if the License File is available, then  Download the License File --------------------------------------
        LicenseFile = SmartConnectionLib.Instance.SmartDynamicSQL.DownloadFile(FileNameEncrypt)

        ' If the download returns Nothing, no file is written. RemoveFile and ActivateCoverLicense
        ' still run.
        If Not LicenseFile Is Nothing Then
            ' FileMode.Create overwrites any earlier file with the same name.
            Using FS As New FileStream((IO.Path.Combine(SmartLicenseManager.LICENSE_DIRECTORY, FileNameEncrypt)), FileMode.Create, FileAccess.Write)
                LicenseFile.SaveToStream(FS)                                'Save the Binary into Hard Disk
                FS.Flush()
                FS.Close()
            End Using
        End If

        '----------------- Once File is Downloaded, delete the file from Activation Server ----
        SmartConnectionLib.Instance.SmartDynamicSQL.RemoveFile(FileNameEncrypt)

        ' The dialog closes only when activation succeeds. On failure it stays open for another
        ' try.
        If LicenseAgent.ActivateCoverLicense(FileNameEncrypt, LicenseManager.SmartLicInfo.ProductName, LicenseManager, LicenseAgent) Then
            Me.Close()
            Me.Dispose()
        End If

    End Sub


    Private Sub btnOfflineActivation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOfflineActivation.Click
        Dim LicFile As String
        Try
            If txtLicenseFile.Text = "" Then
                MessageBox.Show("License File cannot be Blank", "License File Blank", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            '---------------- Copy to the License Directory First. Passing just FileName To Activate Product --
            LicFile = Path.GetFileName(txtLicenseFile.Text)
            ' File.Copy does not overwrite, so an existing file with this name throws into the
            ' catch below.
            File.Copy(txtLicenseFile.Text, (IO.Path.Combine(SmartLicenseManager.LICENSE_DIRECTORY, LicFile)))

            'Licensing - Activate the Cover Key
            If LicenseAgent.ActivateCoverLicense(LicFile, LicenseManager.SmartLicInfo.ProductName, LicenseManager, LicenseAgent) Then
                Me.Close()
                Me.Dispose()                            '---------------------- Dispose the Form if the License is valid and success ----------------------------
            End If
        Catch ex As Exception
            MsgBox("Activation Process Failed. Please Verify the License File is Valid" & Environment.NewLine & ex.Message, MsgBoxStyle.Exclamation, "Activation Failed")
            ' Removes the file at the target path so that a license that fails activation does not
            ' stay in the license directory.
            File.Delete(IO.Path.Combine(SmartLicenseManager.LICENSE_DIRECTORY, LicFile))
        End Try
    End Sub

End Class
