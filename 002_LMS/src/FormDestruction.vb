''' <summary>
''' Lets the user destroy the license held by the passed KeyCheck and records the outcome. On
''' showing, the form fills in the registration ID and clears the result boxes. After a Yes
''' confirmation, the manual button calls DestroyLicense; on success it shows the destroy code and
''' date and writes the ID, code and date to a text file named after the ID. The result is kept in
''' dlgResult and copied into DialogResult only on closing, so callers see OK after a successful
''' destruction and Cancel otherwise.
''' </summary>
Public Class FormDestruction
    Private dlgResult As System.Windows.Forms.DialogResult
    Public KeyChecker As KeyCheck
    Private objLibrary As MyLibrary
    Public Sub New(ByRef objKc As KeyCheck)
        objLibrary = New MyLibrary
        KeyChecker = objKc
        InitializeComponent()
    End Sub
    Private Sub FormDestruction_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        txtRegID.Text = KeyChecker.RegistrationID
        txtDestroycode.Text = String.Empty
        txtDestroyTime.Text = String.Empty
        textBoxActKey.Text = String.Empty

        ' Reset on every showing, so a form reopened after an earlier success still reports Cancel
        ' unless destruction succeeds again.
        dlgResult = Windows.Forms.DialogResult.Cancel
    End Sub
    Private Sub buttonManualDes_Click(ByVal sender As System.Object, _
                ByVal e As System.EventArgs) Handles buttonManualDes.Click
        If MessageBox.Show("Bạn có chắc chắn muốn huỷ bản quyền ?", "Cảnh báo", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            If KeyChecker.DestroyLicense() Then
                txtDestroycode.Text = KeyChecker.DestroyCode
                Dim DestroyDay As Date = Date.Now
                Dim dirPath As String = "C:\Windows\Temp\destroy"
                ' The folder must exist before the file writes below.
                If Not System.IO.Directory.Exists(dirPath) Then System.IO.Directory.CreateDirectory(dirPath)
                txtDestroyTime.Text = DestroyDay.ToString("dd/MM/yyyy")
                Dim filePath As String = "C:\Windows\Temp\destroy\" & txtRegID.Text & ".txt"
                objLibrary.WriteToTextfile(filePath, "ID Bản quyền: " & txtRegID.Text, False)
                objLibrary.WriteToTextfile(filePath, "Mã huỷ: " & txtDestroycode.Text, True)
                objLibrary.WriteToTextfile(filePath, "Ngày huỷ: " & txtDestroyTime.Text, True)
                dlgResult = Windows.Forms.DialogResult.OK
            Else
                MessageBox.Show(KeyChecker.ErrStr, "Lỗi nghiêm trọng", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
    End Sub
    Private Sub buttonAutoDes_Click(ByVal sender As System.Object, _
                    ByVal e As System.EventArgs) Handles buttonAutoDes.Click

    End Sub

    Private Sub buttonClose_Click(ByVal sender As System.Object, _
                    ByVal e As System.EventArgs) Handles buttonClose.Click
        Me.Close()
    End Sub

    Private Sub FormDestruction_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        DialogResult = dlgResult
    End Sub
End Class
