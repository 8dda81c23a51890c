''' <summary>
''' Activation dialog for the KeyCheck handed in by its caller: when shown it displays the checker's
''' registration ID with an empty key box, Activate passes the typed key to PutLicKey, and Close
''' leaves without setting a result.
''' </summary>
Public Class FormActivation
    Public KeyChecker As KeyCheck
    Public Sub New(ByRef objKc As KeyCheck)
        KeyChecker = objKc
        InitializeComponent()
    End Sub
    Private Sub FormActivation_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        txtRegID.Text = KeyChecker.RegistrationID
        textBoxLicKey.Text = String.Empty
    End Sub
    Private Sub buttonActivate_Click(ByVal sender As System.Object, _
                ByVal e As System.EventArgs) Handles buttonActivate.Click
        If KeyChecker.PutLicKey(textBoxLicKey.Text) Then
            ' OK closes the dialog; the caller reads the outcome from IsRegistered.
            DialogResult = Windows.Forms.DialogResult.OK
        Else
            ' A refused key keeps the dialog open and shows the checker's ErrStr.
            MessageBox.Show(KeyChecker.ErrStr, "License", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub buttonClose_Click(ByVal sender As System.Object, _
                    ByVal e As System.EventArgs) Handles buttonClose.Click
        Me.Close()
    End Sub
End Class
