''' <summary>
''' Connection screen opened by frmMain's Config button. Save stores the server and login in
''' My.Settings in the shape frmMain reads at Load, so the change takes effect on the next start.
''' </summary>
Public Class frmConfigure

    ''' <summary>
    ''' Fills the fields from frmMain's current values and shows the screen. sUserName and sPwd come
    ''' without their 8-character prefix.
    ''' </summary>
    Public Sub CallConfigure(ByVal sTrusted As String, ByVal sServerName As String, ByVal sUserName As String, ByVal sPwd As String)
        txtServerName.Text = sServerName
        chkTrusted.Checked = (sTrusted = "TrustedY")
        txtUserName.Text = sUserName
        txtPwd.Text = sPwd
        ShowDialog()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' frmMain drops the first 8 characters of the user name and password, so each is stored
        ' behind an 8-character prefix. Only "TrustedY" selects Windows authentication.
        If chkTrusted.Checked = True Then
            My.Settings.sIsTrusted = "TrustedY"
        Else
            My.Settings.sIsTrusted = "TrustedN"
        End If
        My.Settings.sServerName = Trim(txtServerName.Text)
        My.Settings.sUserName = "UserName" & Trim(txtUserName.Text)
        My.Settings.sPwd = "Password" & txtPwd.Text
        My.Settings.Save()
        Close()
        Dispose()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Close()
        Dispose()
    End Sub
End Class
