Imports System.IO
Imports GalleFen
Imports RemObjects.SDK

''' <summary>
''' Windows form that registers customer and dealer details with the activation server, waits for
''' the server to issue keys, then downloads and applies the license file; the agent and manager
''' passed in are shared with the caller.
''' </summary>
Public Class FormOnlineActivation

    ''' <summary>
    ''' Used for serial-key checks and license activation; set once in the constructor and never
    ''' replaced.
    ''' </summary>
    Dim LicenseAgent As SmartLicenseAgent
    Dim LicenseManager As SmartLicenseManager
    Dim MyFunction As New SmartLib

    ''' <summary>
    ''' Both license objects are stored before InitializeComponent, so every handler can use them
    ''' once the form is shown.
    ''' </summary>
    Sub New(ByRef LicAgent As SmartLicenseAgent, ByRef LicManager As SmartLicenseManager)
        LicenseAgent = LicAgent
        LicenseManager = LicManager
        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Validates the form, logs in, checks the serial in new-activation mode, submits the request
    ''' through pfRequestLicense, looks up the issued keys once, copies them to the covering rows,
    ''' then fetches and applies the license file.
    ''' </summary>
    Private Sub btnActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivate.Click

        Dim tbl As DataTable
        Dim ErrMsg As EldeNixErrMsgList
        Try
            ' When IsAllFillUp reports the form incomplete, focus returns to the company name and
            ' nothing is sent.
            If MyFunction.IsAllFillUp(Me) = False Then txtCompanyName.Focus() : Exit Sub

            Me.Validate()
            SmartIMSSocket.Instance.InitSocketInstance(String.Format("{0}:{1}/bin", "http://activation.example", "8000"))
            If SmartIMSSocket.Instance.LoginWithEncryptPassword("LICENSE", "<LICENSE_SERVER_PASSWORD>", "SmartLicense") = False Then
                MsgBox("Login to Activation Server Failed")
                Exit Sub
            End If
            ' The "N" flag separates this path from btnReactivate, which passes "Y"; a failed
            ' check exits without a message from this form.
            If Not LicenseAgent.CheckSerialKey(LicenseManager.SmartLicInfo.ProductName, txtSerialKey.Text, txtSecurityCode.Text, "N") Then Exit Sub
            Me.btnActivate.Enabled = False

            ' An empty registration ID gets RemakeLicense(0) and InitLicKey before it is bound as
            ' RegID.
            If (LicenseAgent.Kc.RegistrationID.ToString = "") Then
                LicenseAgent.Kc.RemakeLicense(0)
                LicenseAgent.Kc.InitLicKey()
            End If

            ' Each @Name#s placeholder, 23 in all, is set by name below, so the binding order does
            ' not follow the listed order.
            Dim comm = New SmartCommand("Exec pfRequestLicense @RegID#s,@CompanyName#s,@RocNo#s,@Address1#s,@Address2#s,@Address3#s,@Address4#s,@Telephone#s,@Fax#s,@Email#s,@Website#s,@Contact#s,@Business#s,@SerialNo#s,@DealerCompany#s,@DealerContact#s,@DealerTelephone#s,@DealerFax#s,@DealerEmail#s,@DealerWebsite#s,@SignatureID#s,@UserID#s,@Status#s")

            comm.SetParameter("RegID", LicenseAgent.Kc.RegistrationID)
            comm.SetParameter("CompanyName", txtCompanyName.Text)
            comm.SetParameter("RocNo", txtRocNo.Text)
            comm.SetParameter("Address1", txtAdd1.Text)
            comm.SetParameter("Address2", txtAdd2.Text)
            comm.SetParameter("Address3", txtAdd3.Text)
            comm.SetParameter("Address4", txtAdd4.Text)
            comm.SetParameter("Telephone", txtTelephone.Text)
            comm.SetParameter("Fax", txtFax.Text)
            comm.SetParameter("Email", txtEmail.Text)
            comm.SetParameter("Website", txtWebsite.Text)
            comm.SetParameter("Contact", txtContact.Text)
            comm.SetParameter("Business", cboBusinessNature.Text)
            comm.SetParameter("SerialNo", txtSerialKey.Text)
            comm.SetParameter("DealerCompany", txtDealerCompany.Text)
            comm.SetParameter("DealerContact", txtDealercontact.Text)
            comm.SetParameter("DealerTelephone", txtDealerTelephone.Text)
            comm.SetParameter("DealerFax", txtDealerFax.Text)
            comm.SetParameter("DealerEmail", txtDealerEmail.Text)
            comm.SetParameter("DealerWebsite", txtDealerWebsite.Text)
            ' SignatureID is the RegistrationID read while RegIDFormat is 15; the format is then
            ' reset to fmtDefault and InitLicKey rerun, so the agent is left in the default
            ' format.
            LicenseAgent.Kc.RegIDFormat = 15
            LicenseAgent.Kc.InitLicKey()
            comm.SetParameter("SignatureID", LicenseAgent.Kc.RegistrationID)
            LicenseAgent.Kc.RegIDFormat = KeyCheck.TRegIDFormat.fmtDefault
            LicenseAgent.Kc.InitLicKey()
            comm.SetParameter("Status", "N")
            comm.SetParameter("UserID", "")
            ' Success is judged by the lookup below rather than by this call's result.
            comm.ExecuteNonQueryCommand(ErrMsg)

            ' Fixed five-second wait on the UI thread before the single lookup; there is no retry,
            ' so keys not yet written by then count as failure.
            Threading.Thread.Sleep(5000)

            Dim comm2 = New SmartCommand("Select LicenseKey,RegKey,SignatureId From AcLicenseInfo Where SerialKey = @SerialKey#s")
            comm2.SetParameter("SerialKey", txtSerialKey.Text)
            tbl = comm2.ExecuteDataTable(ErrMsg)

            ' No row, or a row with an empty LicenseKey, is failure; the early exit still passes
            ' through Finally.
            If tbl.Rows.Count = 0 OrElse tbl.Rows(0).Item("LicenseKey").ToString = "" Then
                MessageBox.Show("Online Activation Failed." & vbCrLf & "Please Contact Vendor.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Else
                Dim LicenseKey As String = tbl.Rows(0).Item("LicenseKey").ToString
                Dim RegKey As String = tbl.Rows(0).Item("RegKey").ToString
                Dim SignatureID As String = tbl.Rows(0).Item("SignatureId").ToString
                ' Copies the issued keys onto every row whose CoverForSerialKey equals the entered
                ' serial; if none match, nothing changes.
                Dim comm1 As New SmartCommand("Update AcLicenseInfo Set LicenseKey = @LicenseKey#s,RegKey = @RegKey#s,SignatureId = @SignatureId#s Where CoverForSerialKey = @CoverForSerialKey#s")
                comm1.SetParameter("LicenseKey", LicenseKey)
                comm1.SetParameter("RegKey", RegKey)
                comm1.SetParameter("SignatureId", SignatureID)
                comm1.SetParameter("CoverForSerialKey", txtSerialKey.Text)
                comm1.ExecuteNonQueryCommand(ErrMsg)
            End If
            Me.btnActivate.Enabled = False
            ' Only reached when keys were found, since the failure branch exits.
            RetrieveLicenseFile()
        Catch ex As Exception
            ' Any exception, including one from RetrieveLicenseFile, is reported as a connection
            ' error with its message appended.
            MessageBox.Show("Error Connecting to Smart Activation Server." & vbCrLf & "Please Check Internet Connection." & vbCrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs on every exit path, so the button ends up enabled whatever the outcome.
            Me.btnActivate.Enabled = True

        End Try
    End Sub

    ''' <summary>
    ''' Reactivation needs only serial key and security code; CheckSerialKey runs with "Y" before
    ''' the license file is downloaded again.
    ''' </summary>
    Private Sub btnReactivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReactivate.Click
        Try
            ' The serial key is checked first, so with both blank only its message appears.
            If txtSerialKey.Text = "" Then MessageBox.Show("Product Serial Key cannot be Blank.", "Product Activation", MessageBoxButtons.OK, MessageBoxIcon.Error) : txtSerialKey.Focus() : Exit Sub
            If txtSecurityCode.Text = "" Then txtSecurityCode.Focus() : MessageBox.Show("Product Security Code cannot be Blank.", "Product Activation", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub

            SmartIMSSocket.Instance.InitSocketInstance(String.Format("{0}:{1}/bin", "http://activation.example", "8000"))
            If SmartIMSSocket.Instance.LoginWithEncryptPassword("LICENSE", "<LICENSE_SERVER_PASSWORD>", "SmartLicense") = False Then
                MsgBox("Login to Activation Server Failed")
                Exit Sub
            End If
            If LicenseAgent.CheckSerialKey(LicenseManager.SmartLicInfo.ProductName, txtSerialKey.Text, txtSecurityCode.Text, "Y") Then
                RetrieveLicenseFile()
            End If
        Catch ex As Exception
            ' Unlike btnActivate, the exception text is not shown.
            MsgBox("Error Connecting to Smart Activation Server." & vbCrLf & "Please Check Internet Connection.", MsgBoxStyle.Critical, "SMART Online Product Activation")
        End Try
    End Sub

    ''' <summary>
    ''' Shared by both activation paths: the name produced from the serial is used for the server
    ''' download, the local file under LICENSE_DIRECTORY, the server-side removal and the activation
    ''' call.
    ''' </summary>
    Private Sub RetrieveLicenseFile()

        Dim str As String = String.Empty
        ' str starts empty; the value it holds after this call names the file on both server and
        ' disk.
        SmartConnectionLib.Instance().SmartDynamicSQL.LicenseFileEncrypt(txtSerialKey.Text, str)

        Dim fdata As RemObjects.SDK.Types.Binary
        fdata = SmartConnectionLib.Instance().SmartDynamicSQL.DownloadFile(str)

        If Not fdata Is Nothing Then
            ' FileMode.Create overwrites an earlier file of the same name; when the download
            ' returns Nothing no file is written, yet removal and activation still run with that
            ' name.
            Using fstream As New FileStream(IO.Path.Combine(SmartLicenseManager.LICENSE_DIRECTORY, str), FileMode.Create, FileAccess.Write)
                fdata.SaveToStream(fstream)
                fstream.Flush()
                fstream.Close()
            End Using
        End If
        GalleFen.SmartConnectionLib.Instance.SmartDynamicSQL.RemoveFile(str)
        ' Only a successful activation closes and disposes the form; otherwise it stays open.
        If LicenseAgent.ActivateLicense(str, LicenseManager.SmartLicInfo.ProductName, LicenseManager, LicenseAgent) Then
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    Private Sub btncancel_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The list loads on Shown, so the form is already visible while the server is contacted.
    ''' </summary>
    Private Sub FormOnlineActivation_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.txtSerialKey.Focus()
        PopulateBusinessNature()
    End Sub

    ''' <summary>
    ''' A login failure only shows a message and leaves the form open, while any exception closes
    ''' it.
    ''' </summary>
    Private Sub PopulateBusinessNature()
        Dim tbl As DataTable
        Dim ErrMsg As EldeNixErrMsgList
        Try
            SmartIMSSocket.Instance.InitSocketInstance(String.Format("{0}:{1}/bin", "http://activation.example", "8000"))
            If SmartIMSSocket.Instance.LoginWithEncryptPassword("LICENSE", "<LICENSE_SERVER_PASSWORD>", "SmartLicense") = False Then
                MessageBox.Show("Failed to Login Smart Activation Server. Please Contact Vendor." & vbCrLf & "Please Check Internet Connection.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            Dim comm = New SmartCommand("Select * from AcBusinessNature")
            tbl = comm.ExecuteDataTable(ErrMsg)
            Me.cboBusinessNature.Items.Clear()
            ' Only the AcBusinessNatureDesc column is used; the Clear above keeps a repeat call
            ' from duplicating entries.
            For Each record In tbl.Rows
                Me.cboBusinessNature.Items.Add(record("AcBusinessNatureDesc"))
            Next
        Catch
            ' Directs the user to the request-file route, then closes the form.
            MessageBox.Show("Error Connecting to Smart Activation Server." & vbCrLf & "Please Use Generate License Request File for License Activation.", "SMART Online Product Activation", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Close()
            Exit Sub
        End Try

    End Sub

End Class
