' Drives a license activation dialog in which the user picks a license file or opens online
' activation, password, or request forms, and the product and cover license details are
' redisplayed after each action. The form shares one SmartLicenseAgent and the SmartLicenseManager
' passed in by the caller; the agent is prepared in the constructor and initialised when the form
' is shown. Every activation, cover, or deactivation path ends by calling ShowLicenseInfo so the
' labels match the manager's current SmartLicInfo.
#Region "Imports Statements"

Imports System.IO
Imports System.Security.Cryptography
Imports System.Security.AccessControl
Imports GalleFen


#End Region

Partial Public Class FormActivation
#Region "Private members"

    Private MyFunction As New SmartLib
    ''' <summary>
    ''' Set to Cancel when the form is shown and not reassigned anywhere in this class, so
    ''' FormClosed always reports Cancel to the caller.
    ''' </summary>
    Private nResult As DialogResult 'Use for verification of correct serial key
    Private LicenseAgent As New SmartLicenseAgent
    Private iProductCode As Integer
    Private Kc As KeyCheck
    Private LicenseManager As SmartLicenseManager

#End Region

#Region "Constructor and LoadForm"

    Public Sub New(ByRef objKc As KeyCheck, ByRef LicManager As SmartLicenseManager)
        MyBase.New()
        ' CreateKc runs here and InitLicenseAgent only runs later in the Shown handler, so the
        ' agent is created before any button can use it.
        LicenseAgent.CreateKc()
        Kc = objKc
        LicenseManager = LicManager
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The Shown handler resets the result, colours the text boxes and fills the labels before the
    ''' user can act.
    ''' </summary>
    Private Sub FormActivation_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        LicenseAgent.InitLicenseAgent()
        nResult = DialogResult.Cancel 'Initialise the value 
        MyFunction.SetTextBoxBackColor(Me, Color.Yellow)

        btnBrowse.Focus()
        ShowLicenseInfo()
        txtLicenseFile.Focus()
    End Sub

#End Region

#Region "Methods"

    Private Sub buttonManualAct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonManualAct.Click
        Dim filename As String
        Try

            If (txtLicenseFile.Text = "") Then
                MessageBox.Show("License File cannot be Blank", "License File Blank", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If

            filename = System.IO.Path.GetFileName(txtLicenseFile.Text)

            ' An existing serial key blocks activation with a different key. The key is taken from
            ' the file name, so "ABC123_lic.encrypt" is compared as "ABC123". When no key is
            ' stored yet, any file name is accepted.
            If (LicenseManager.SmartLicInfo.ProductSerialKey <> "") Then
                If (LicenseManager.SmartLicInfo.ProductSerialKey <> filename.Replace("_lic.encrypt", String.Empty)) Then
                    MsgBox("This Product Already Activated Using Serial Key :" & LicenseManager.SmartLicInfo.ProductSerialKey & Environment.NewLine & " You Are Not Allow to Activate the Same Product Using Different Serial Key" & Environment.NewLine & " Process Abort!", MsgBoxStyle.Information, "Activation Process Abort")
                    Return
                End If
            End If
            ' File.Copy is called without the overwrite flag, so it fails if a file with that name
            ' is already in the license directory, and that failure is handled by the Catch below.
            File.Copy(txtLicenseFile.Text, IO.Path.Combine(SmartLicenseManager.LICENSE_DIRECTORY, filename))

            ' The labels are refreshed only when ActivateLicense returns True.
            If (LicenseAgent.ActivateLicense(filename, LicenseManager.SmartLicInfo.ProductName, LicenseManager, LicenseAgent)) Then ShowLicenseInfo()


        Catch ex As Exception

            MsgBox("Activation Process Failed. Please Verify the License File is Valid" & Environment.NewLine & ex.Message, MsgBoxStyle.Exclamation, "Activation Failed")
            ' The copied file is removed from the license directory so a failed activation does
            ' not leave a license file there.
            File.Delete(IO.Path.Combine(SmartLicenseManager.LICENSE_DIRECTORY, filename))
        End Try
    End Sub

    Private Sub buttonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonClose.Click
        Me.Close()
        Me.Dispose()
    End Sub

#End Region

    Private Sub FormActivation_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.DialogResult = nResult
    End Sub


    Private Sub btnRequest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRequest.Click
        Dim frmRequest As New FormRequest
        frmRequest.ShowDialog()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        OpenFileDialog.InitialDirectory = Application.StartupPath
        If OpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtLicenseFile.Text = OpenFileDialog.FileName
        End If
        ' Opening and immediately closing the file checks that the chosen path can be read. Any
        ' exception from File.OpenText is not caught in this handler.
        If (txtLicenseFile.Text <> "") Then
            Dim licinfo As StreamReader
            licinfo = File.OpenText(txtLicenseFile.Text)
            licinfo.Close()
        End If
    End Sub

    Private Sub btnOnline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frmRequest As New FormRequest
        frmRequest.ShowDialog()
        Me.Dispose()
    End Sub

    Private Sub btnOnlineActivation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOnlineActivation.Click
        Dim formOnlAct As New FormOnlineActivation(LicenseAgent, LicenseManager)
        formOnlAct.ShowDialog()
        formOnlAct.Dispose()
        ShowLicenseInfo()

    End Sub

    Private Sub btnActivateCover_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivateCover.Click

        ' An empty expiry label means ShowLicenseInfo found no cover serial key, so the cover is
        ' registered without asking. With an existing cover it asks for confirmation only while
        ' days remain: at 5 days the user is prompted, and at 0 or fewer nothing is registered and
        ' the labels are just refreshed.
        If (lblCoverExpiry.Text <> "") Then


            If (LicenseManager.SmartLicInfo.CoverDaysToExpire > 0) Then
                Dim info As String = "The Product Cover remain " & LicenseManager.SmartLicInfo.CoverDaysToExpire & " day(s) to expire." & vbCrLf & " Are You Sure to Continue?"
                If (MsgBox(info, MsgBoxStyle.YesNo, "Confirmation") = MsgBoxResult.Yes) Then
                    LicenseAgent.RegisterCoverLicense(LicenseManager)
                End If
            End If

        Else
            LicenseAgent.RegisterCoverLicense(LicenseManager)

        End If
        ShowLicenseInfo()
    End Sub

    Private Sub ShowLicenseInfo()
        lblProductActivation.Text = LicenseManager.SmartLicInfo.ProductName & " - Product Activation"
        If (LicenseManager.SmartLicInfo.ProductIsVoid) Then

            lblProductSerialKey.Text = LicenseManager.SmartLicInfo.ProductSerialKey & "(Void)"
        Else
            lblProductSerialKey.Text = LicenseManager.SmartLicInfo.ProductSerialKey
        End If

        ' An empty cover serial key also clears the expiry label, which is the signal
        ' btnActivateCover_Click relies on.
        If (LicenseManager.SmartLicInfo.CoverProductSerialKey = "") Then
            lblCoverSerialKey.Text = "No Cover Activation"
            lblCoverExpiry.Text = ""
        Else
            lblCoverSerialKey.Text = LicenseManager.SmartLicInfo.CoverProductSerialKey
            lblCoverExpiry.Text = CStr(LicenseManager.SmartLicInfo.CoverExpiryDate)
        End If

        ' This tests the label text rather than the serial key. A void product with an empty key
        ' shows "(Void)", so the cover button still becomes visible.
        If (lblProductSerialKey.Text = "") Then
            lblProductSerialKey.Text = "No Product Activation"
            btnActivateCover.Visible = False
        Else
            btnActivateCover.Visible = True
        End If

    End Sub

    Private Sub btnDeactivateProduct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeactivateProduct.Click
        Dim formPass As New FormPassword
        Dim nRes As DialogResult = formPass.ShowDialog()
        formPass.Dispose()
        ' Deactivation proceeds only when the password dialog returns OK. The license is then
        ' looked up again by product name so ShowLicenseInfo reads the updated state.
        If (nRes = Windows.Forms.DialogResult.OK) Then

            LicenseManager.IsClickDeactivate = True

            LicenseAgent.DeactivateLicense(LicenseManager)

            LicenseManager.FindLicenseByName(LicenseManager.SmartLicInfo.ProductName)
            LicenseManager.IsClickDeactivate = True
            ShowLicenseInfo()
        End If

    End Sub

    Private Sub FormActivation_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Shift+F1 reveals the deactivate button. ModifierKeys must equal Shift exactly, so
        ' Ctrl+Shift+F1 does not match.
        If e.KeyCode = Windows.Forms.Keys.F1 AndAlso Control.ModifierKeys = Windows.Forms.Keys.Shift Then
            btnDeactivateProduct.Visible = True
        End If
    End Sub


End Class
