Imports System.Xml
Public Class FormRequest
    Dim license As New SmartLicenseAgent
    Dim MyFunction As New SmartLib
    Const FileDirectory = "C:\SmartActivation"
    Public Sub New()
        InitializeComponent()
        ' Mono's BindingSource drops a DataMember set before its data set holds the table, so it is set
        ' again here, now that LicenseInfo is there.
        bsLicenseDataSet.DataMember = "LicenseInfo"
        ' Mono never validates the dealer fax box (CausesValidation off), so it writes its binding as it is typed.
        TextBox1.DataBindings("Text").DataSourceUpdateMode = DataSourceUpdateMode.OnPropertyChanged
        ' Kc is built here, before any handler or GenRequestFile touches license.Kc.
        license.CreateKc()
    End Sub

    ''' <summary>
    ''' Fills the current license row with two registration IDs and writes the whole table as XML
    ''' under FileDirectory; it relies on the row that FormRequest_Load adds.
    ''' </summary>
    Private Sub GenRequestFile()
        Dim ListName As String

        If Not System.IO.Directory.Exists(FileDirectory) Then
            System.IO.Directory.CreateDirectory(FileDirectory)
        End If

        With CType(bsLicenseDataSet.Current, DataRowView).Row
            ' An empty registration ID is regenerated first, so RegKey is taken from a freshly
            ' remade key.
            If license.Kc.RegistrationID.ToString = "" Then
                'generate licensekey
                license.Kc.RemakeLicense(0)
                license.Kc.InitLicKey()
            End If

            .Item("RegKey") = license.Kc.RegistrationID
            ' The ID is read again under the disk-serial format for SignatureID, then the default
            ' format is restored and the key reinitialised so Kc is left in its default format.
            license.Kc.RegIDFormat = KeyCheck.TRegIDFormat.fmtDiskSerial
            license.Kc.InitLicKey()
            .Item("SignatureID") = license.Kc.RegistrationID
            license.Kc.RegIDFormat = KeyCheck.TRegIDFormat.fmtDefault
            license.Kc.InitLicKey()
        End With

        ' Commits the pending edit so the values set above reach the table before WriteXml.
        bsLicenseDataSet.EndEdit()

        ' For serial "123" and company "Acme" this gives C:\SmartActivation\123-Acme.xml, and a
        ' file of that name is overwritten.
        ListName = IO.Path.Combine(FileDirectory, String.Format("{0}{1}{2}{3}", txtSerialNo.Text, "-", txtCompanyName.Text, ".xml"))
        LicenseDataSet.Tables(0).WriteXml(ListName)
    End Sub

    Private Sub btnGenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenFile.Click
        ' When the fill check fails, focus moves to the company name and no file is written.
        If Not MyFunction.IsAllFillUp(Me) Then
            txtCompanyName.Focus()
            Exit Sub
        Else
            GenRequestFile()

            If MsgBox("License Request file generated to C:\SmartActivation folder. Do You Want to Open the File?", MsgBoxStyle.YesNo, "License Request File") = MsgBoxResult.Yes Then
                ' Opens the folder rather than the generated file.
                System.Diagnostics.Process.Start(FileDirectory)
            End If
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Dispose()
    End Sub

    Private Sub FormRequest_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        license.InitLicenseAgent()
    End Sub

    Private Sub btnActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not MyFunction.IsAllFillUp(Me) Then
            txtCompanyName.Focus()
            Exit Sub
        Else
            Try

            Catch exp As Exception
                MsgBox(exp.Message, MsgBoxStyle.Critical, "Online Activation")
            End Try

        End If
    End Sub
    ''' <summary>
    ''' Wraps a string in single quotes, so abc becomes 'abc'; quotes inside it are left as they
    ''' are.
    ''' </summary>
    Private Function stQuotedStr(ByVal sStr As String) As String
        stQuotedStr = "'" + sStr + "'"
    End Function

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub FormRequest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Adds the row that GenRequestFile later reads through Current.
        bsLicenseDataSet.AddNew()
    End Sub

    Private Sub btnDeactivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeactivate.Click
        ' Regenerates the key with the same two calls GenRequestFile uses when the ID is empty.
        license.Kc.RemakeLicense(0)
        license.Kc.InitLicKey()
    End Sub
    Private Sub FormRequest_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'Deactivate Wizard
        If e.KeyCode = Keys.F1 AndAlso Control.ModifierKeys = Keys.Shift Then
            ' Only Shift on its own counts, since ModifierKeys must equal Shift; Ctrl+Shift+F1
            ' leaves the button hidden.
            btnDeactivate.Visible = True
        End If
    End Sub

End Class
