''' <summary>
''' Guards the administrator's Deactivate Product button on FormActivation. No administrator
''' password is held here, so every entry is refused and the dialog always returns Cancel.
''' </summary>
Public Class FormPassword

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        MsgBox("Invalid Password", MsgBoxStyle.Exclamation, "Deactivate Product")
        txtPassword.Text = ""
        Me.DialogResult = DialogResult.Cancel
    End Sub

End Class
