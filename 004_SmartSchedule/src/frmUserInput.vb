''' <summary>
''' Button1 copies the typed text into frmScheduleTask.sUserInputCond, then closes and disposes;
''' Button2 closes and disposes without storing.
''' </summary>
Public Class frmUserInput

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        frmScheduleTask.sUserInputCond = txtUserInput.Text
        Close()
        Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Close()
        Dispose()
    End Sub
End Class
