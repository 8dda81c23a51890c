Imports System.IO
Public Class FormRequest
    Dim cls As New CheckLicense
    Dim objLibrary As New MyLibrary
    Dim cnnServer As New SqlClient.SqlConnection
    Public Sub New(ByVal iPro As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        cls.CreateKc()
    End Sub

    ''' <summary>
    ''' Builds the request text file and offers to open it. When objLibrary.IsAllFillUp rejects the
    ''' form, focus returns to CompanyName and nothing is written.
    ''' </summary>
    Private Sub btnGenFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGenFile.Click

        If objLibrary.IsAllFillUp(Me) = False Then
            CompanyName.Focus()
            Exit Sub
        End If
        GenRequestFile()
        If MsgBox("Do you want to send the request?", MsgBoxStyle.YesNo, "LMS") = MsgBoxResult.Yes Then
            ' Process.Start on a .txt path opens it with the shell's default handler for that
            ' extension. The path must match the one GenRequestFile built, so both use
            ' SerialNumber and DealerCompany in the same order.
            Process.Start("C:\LMS\Request\" + SerialNumber.Text + "_" + DealerCompany.Text + ".txt")
        End If

        ' The form is disposed whichever answer the user gives, so the request can be generated
        ' once per form instance.
        Dispose()
    End Sub
    ''' <summary>
    ''' Writes one "Label : value" line per field to
    ''' C:\LMS\Request\&lt;serial&gt;_&lt;dealer&gt;.txt. For serial "S1" and dealer "ABC" the file
    ''' is C:\LMS\Request\S1_ABC.txt.
    ''' </summary>
    Private Sub GenRequestFile()
        If Not Directory.Exists("C:\LMS\Request") Then
            Directory.CreateDirectory("C:\LMS\Request")
        End If
        Dim sFile As String
        sFile = "C:\LMS\Request\" + SerialNumber.Text + "_" + DealerCompany.Text + ".txt"
        ' The first write passes False and the later ones pass True, so an earlier file with the
        ' same name is replaced rather than extended. This line must stay first.
        objLibrary.WriteToTextfile(sFile, "Registration ID : " + cls._keyCheck.RegistrationID, False)
        objLibrary.WriteToTextfile(sFile, "Company Name : " + CompanyName.Text, True)
        objLibrary.WriteToTextfile(sFile, "ROC No : " + RocNumber.Text, True)
        objLibrary.WriteToTextfile(sFile, "Address 1 : " + Address1.Text, True)
        objLibrary.WriteToTextfile(sFile, "Address 2 : " + Address2.Text, True)
        objLibrary.WriteToTextfile(sFile, "Address 3 : " + Address3.Text, True)
        objLibrary.WriteToTextfile(sFile, "Address 4 : " + Address4.Text, True)
        objLibrary.WriteToTextfile(sFile, "Telephone : " + Telephone.Text, True)
        objLibrary.WriteToTextfile(sFile, "Fax : " + Fax.Text, True)
        objLibrary.WriteToTextfile(sFile, "Email : " + Email.Text, True)
        objLibrary.WriteToTextfile(sFile, "Website : " + Website.Text, True)
        objLibrary.WriteToTextfile(sFile, "Contact : " + Contact.Text, True)
        objLibrary.WriteToTextfile(sFile, "Business Nature : " + BusinessNature.Text, True)
        objLibrary.WriteToTextfile(sFile, "Serial No : " + SerialNumber.Text, True)
        objLibrary.WriteToTextfile(sFile, "Dealer Company : " + DealerCompany.Text, True)
        objLibrary.WriteToTextfile(sFile, "Dealer Contact : " + DealerContact.Text, True)
        ' The hard lock ID is the RegistrationID read while the extra-large format is active.
        ' InitLicKey has to run after each format change before RegistrationID is read.
        cls._keyCheck.RegIDFormat = KeyCheck.TRegIDFormat.fmtExtraLarge
        cls._keyCheck.InitLicKey()
        objLibrary.WriteToTextfile(sFile, "Hard Lock ID : " + cls._keyCheck.RegistrationID, True)
        ' The default format is restored and reinitialised so that later reads of RegistrationID,
        ' such as the first line of the next request, get the default-format value again.
        cls._keyCheck.RegIDFormat = KeyCheck.TRegIDFormat.fmtDefault
        cls._keyCheck.InitLicKey()
    End Sub
    Private Sub OnFieldChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub btnCopyRegidClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dispose()
    End Sub

    ''' <summary>
    ''' VerifyKey runs before RegistrationID is copied into the read-only display. CreateKc in the
    ''' constructor has already run by then.
    ''' </summary>
    Private Sub FormRequest_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        cls.VerifyKey()
        RegistrationId.Text = cls._keyCheck.RegistrationID
    End Sub

    Private Sub FormRequest_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Online activation. After the required-field check, it needs either a security code or both a
    ''' user name and a password. It looks up the matching LicRequest row, then hands over to
    ''' GetRegStatus while the connection is still open.
    ''' </summary>
    Private Sub btnActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivate.Click

        If objLibrary.IsAllFillUp(Me) = False Then
            CompanyName.Focus()
            Exit Sub
        End If
        ' The user name and password are only demanded when no security code was entered. A
        ' non-empty code alone is enough to continue.
        If SecurityCode.Text = String.Empty Then
            If UserName.Text = String.Empty Then
                MsgBox("Contact No is Required", MsgBoxStyle.Critical, "LMS")
                UserName.Focus()
                Exit Sub
            End If
            If Password.Text = String.Empty Then
                MsgBox("Password must be filled", MsgBoxStyle.Critical, "LMS")
                Password.Focus()
                Exit Sub
            End If
        End If

        Try
            Dim sCmd As String
            If SecurityCode.Text <> String.Empty Then
                ' ConvertStr quotes every user value, so the code and credentials reach SQL as
                ' string literals.
                sCmd = "SELECT a.RegID , a.ComName FROM LicRequest a, Security b WHERE b.CompanyCode = a.CompanyCode AND b.SecurityCode = " + ConvertStr(SecurityCode.Text)
            Else
                sCmd = "SELECT a.RegID , a.ComName FROM LicRequest a ,Security b WHERE a.Companycode = b.CompanyCode AND b.UserID = " + ConvertStr(UserName.Text) + " And b.Password = " + ConvertStr(Password.Text)
            End If

            ServerOpenConnection()
            Dim comd As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(sCmd, cnnServer)
            Dim dt As DataTable = New DataTable
            comd.Fill(dt)
            ' No matching row means the login failed. Only the password path clears and refocuses
            ' the password box.
            If dt.Rows.Count = 0 Then
                If SecurityCode.Text <> String.Empty Then
                    MsgBox("Invalid Login Code. Please Try Again", MsgBoxStyle.Critical, "LMS")
                Else
                    MsgBox("Invalid User ID or Password. Please Try Again", MsgBoxStyle.Critical, "LMS")
                    Password.Text = String.Empty
                    Password.Focus()
                End If
            Else
                ' The user-name path passes the RegID of the first matched row. The security-code
                ' path passes an empty string, because GetRegStatus then filters by SecurityCode
                ' instead of by that value.
                If SecurityCode.Text = String.Empty Then
                    GetRegStatus(dt.Rows(0)("RegID").ToString)
                Else
                    GetRegStatus(String.Empty)
                End If
            End If
            ' The connection is closed only after GetRegStatus returns, because its adapters and
            ' ExecSQL depend on cnnServer being open. The Catch block closes it too, so an
            ' exception does not leave it open for the next click.
            If cnnServer.State = ConnectionState.Open Then cnnServer.Close()
            comd.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Critical, "LMS")
            If cnnServer.State = ConnectionState.Open Then cnnServer.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Wraps the value in single quotes and doubles any embedded quote, turning O'Neil into
    ''' 'O''Neil'.
    ''' </summary>
    Private Function ConvertStr(ByVal vValue As String) As String
        Return "'" & Replace(vValue, "'", "''") & "'"

    End Function
    ''' <summary>
    ''' Opens the shared connection only when it is closed. ADO.NET does not allow ConnectionString
    ''' to be changed on an open connection, so a second call while open leaves it untouched.
    ''' </summary>
    Public Sub ServerOpenConnection()

        If cnnServer.State = ConnectionState.Closed Then
            cnnServer.ConnectionString = cStrSQLConnection
            cnnServer.Open()
        End If
    End Sub

    ''' <summary>
    ''' Requires exactly one LicenseActivate row for the code or user plus the serial. It rejects
    ''' the request if that row is already used, hard-locked or carries a key. Otherwise it records
    ''' the request, waits briefly and installs the approved key.
    ''' </summary>
    Private Sub GetRegStatus(ByVal sCompanyName As String)

        Dim sCmd As String

        If SecurityCode.Text <> String.Empty Then
            sCmd = "SELECT CompanyName, ActivationStatus, HardLockStatus, LicKey, UsedStatus FROM LicenseActivate WHERE SecurityCode=" + ConvertStr(SecurityCode.Text) + "AND RegID=" + ConvertStr(SerialNumber.Text)
        Else
            ' The value passed in is matched against the UserID column here. With an empty
            ' argument this branch is never taken, because an empty argument only comes from the
            ' security-code path.
            sCmd = "SELECT CompanyName, ActivationStatus, HardLockStatus, LicKey, UsedStatus FROM LicenseActivate WHERE UserID=" + ConvertStr(sCompanyName) + "AND RegID=" + ConvertStr(SerialNumber.Text)
        End If

        Dim comd As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(sCmd, cnnServer)
        Dim objds As DataSet = New DataSet
        objds.Clear()
        comd.Fill(objds, cDb009)
        comd.Dispose()
        If objds.Tables(cDb009).Rows.Count = 0 Then
            MsgBox("This License Code Not Exists", MsgBoxStyle.Critical, "LMS")
            Exit Sub
        ElseIf objds.Tables(cDb009).Rows.Count > 1 Then
            MsgBox("Got Two License Under This Code. Please contact your LMS Dealer.", MsgBoxStyle.Critical, "LMS")
            Exit Sub
        Else
            For Each drRequest As DataRow In objds.Tables(cDb009).Rows
                ' The checks run in a fixed order: activation used, then hard lock present, then
                ' key present, then used status. The first one that matches decides the message
                ' shown.
                If drRequest(cActivationStatus).ToString = cused Then
                    MsgBox("Activation Code had been used", MsgBoxStyle.Critical, "LMS")
                    Exit Sub
                Else
                    If drRequest(cHardLockStatus).ToString <> String.Empty Then
                        MsgBox("Hard Lock ID had been registered before", MsgBoxStyle.Critical, "LMS")
                        Exit Sub
                    Else
                        If drRequest(cKey).ToString <> String.Empty Then
                            MsgBox("This license code had been Deactivate before", MsgBoxStyle.Critical, "LMS")
                            Exit Sub
                        Else
                            If drRequest(cUsedstatus).ToString = cused Then
                                MsgBox("You has been registered this License", MsgBoxStyle.Critical)
                                Exit Sub
                            End If
                        End If
                    End If
                End If

                ' The same two-step format switch as in GenRequestFile yields the hard lock ID.
                ' The format is reset to default before the SQL that stores sRegID.
                cls._keyCheck.RegIDFormat = KeyCheck.TRegIDFormat.fmtExtraLarge
                cls._keyCheck.InitLicKey()
                Dim sRegID As String = cls._keyCheck.RegistrationID

                cls._keyCheck.RegIDFormat = KeyCheck.TRegIDFormat.fmtDefault
                cls._keyCheck.InitLicKey()


                Dim sCmdInsert As String

                sCmdInsert = "INSERT INTO " + cDb009 + "(" + cRegID + "," + cComName + "," + cRocNo + "," + cAdd1 + "," + cAdd2 + "," + cAdd3 + "," + cAdd4 + ","
                sCmdInsert += cTel + "," + cFax + "," + cEmail + "," + cWebsite + "," + cName + "," + cNature + ","
                sCmdInsert += cDealerCode + "," + cDealerCmpName + "," + cDealerName + "," + cHardLockID + "," + cusername + "," + cHardLockStatus + ")"

                sCmdInsert += " values(" + ConvertStr(RegistrationId.Text) + "," + ConvertStr(CompanyName.Text) + ","
                sCmdInsert += ConvertStr(RocNumber.Text) + "," + ConvertStr(Address1.Text) + ","
                sCmdInsert += ConvertStr(Address2.Text) + "," + ConvertStr(Address3.Text) + ","
                sCmdInsert += ConvertStr(Address4.Text) + "," + ConvertStr(Telephone.Text) + ","
                sCmdInsert += ConvertStr(Fax.Text) + "," + ConvertStr(Email.Text) + ","
                sCmdInsert += ConvertStr(Website.Text) + ","
                sCmdInsert += ConvertStr(Contact.Text) + "," + ConvertStr(BusinessNature.Text) + ","
                sCmdInsert += ConvertStr(SerialNumber.Text) + "," + ConvertStr(DealerCompany.Text) + ","
                sCmdInsert += ConvertStr(DealerContact.Text) + "," + ConvertStr(sRegID) + ","
                ' The status column of the new row is written as the literal ACTIVATE, while the
                ' UPDATE below sets its own status from cReqInfo.
                sCmdInsert += ConvertStr(UserName.Text) + "," + ConvertStr("ACTIVATE") + ")"

                ExecSQL(sCmdInsert)

                Dim sCmdUpdate As String

                sCmdUpdate = "UPDATE " + cDb008 + " SET " + cRegID + " = " + ConvertStr(RegistrationId.Text) + ","
                sCmdUpdate += cComName + " = " + ConvertStr(CompanyName.Text) + ","
                sCmdUpdate += cRocNo + " = " + ConvertStr(RocNumber.Text) + ","
                sCmdUpdate += cAdd1 + " = " + ConvertStr(Address1.Text) + ","
                sCmdUpdate += cAdd2 + " = " + ConvertStr(Address2.Text) + ","
                sCmdUpdate += cAdd3 + " = " + ConvertStr(Address3.Text) + ","
                sCmdUpdate += cAdd4 + " = " + ConvertStr(Address4.Text) + ","
                sCmdUpdate += cTel + " = " + ConvertStr(Telephone.Text) + ","
                sCmdUpdate += cFax + " = " + ConvertStr(Fax.Text) + ","
                sCmdUpdate += cEmail + " = " + ConvertStr(Email.Text) + ","
                sCmdUpdate += cWebsite + " = " + ConvertStr(Website.Text) + ","
                sCmdUpdate += cName + " = " + ConvertStr(Contact.Text) + ","
                sCmdUpdate += cNature + " = " + ConvertStr(BusinessNature.Text) + ","
                sCmdUpdate += cDealerCmpName + " = " + ConvertStr(DealerCompany.Text) + ","
                sCmdUpdate += cDealerName + " = " + ConvertStr(DealerContact.Text) + ","
                sCmdUpdate += cHardLockID + " = " + ConvertStr(sRegID) + ","
                sCmdUpdate += cActivationStatus + "='" + cReqInfo + "'"
                ' Only rows whose dealer-code column equals the typed serial number are updated,
                ' and the follow-up SELECT uses the same column.
                sCmdUpdate += " WHERE " + cDealerCode + "=" + ConvertStr(SerialNumber.Text)

                ExecSQL(sCmdUpdate)

                ' Each step sleeps on the UI thread, so Refresh is needed to repaint the label
                ' while the message loop is blocked. The five steps take about five seconds.
                StatusLabel.Visible = True
                StatusLabel.Text = "..."
                Me.Refresh()
                Threading.Thread.Sleep(1000)

                StatusLabel.Text = ".."
                Me.Refresh()
                Threading.Thread.Sleep(1000)

                StatusLabel.Text = "."
                Me.Refresh()
                Threading.Thread.Sleep(1000)

                StatusLabel.Text = "Waiting for Approval..."
                Me.Refresh()
                Threading.Thread.Sleep(1000)

                StatusLabel.Text = "Connecting Server..."
                Me.Refresh()
                Threading.Thread.Sleep(1000)

                ' Re-reads the updated row by serial and registration ID. Approval is judged only
                ' by whether its key column now holds a value.
                Dim scmd2 As String = "SELECT * FROM " + cDb008 + " WHERE " + cDealerCode + " = " + ConvertStr(SerialNumber.Text) + _
               " AND " + cRegID + "=" + ConvertStr(RegistrationId.Text)

                Dim command As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(scmd2, cnnServer)
                Dim ds As DataSet = New DataSet
                ds.Clear()
                command.Fill(ds, cKey)
                command.Dispose()
                If ds.Tables(cKey).Rows.Count = 0 Then
                    StatusLabel.Text = "Request not approval !"
                    Exit Sub
                End If
                For Each drt As DataRow In ds.Tables(cKey).Rows
                    ' An empty key, or no row at all, leaves the form open with a "not approval"
                    ' status and installs nothing.
                    If drt(cKey).ToString = String.Empty Then
                        StatusLabel.Text = "Request not approval !"
                        Exit Sub
                    End If
                    StatusLabel.Text = "Registration Successful !"
                    ' RemakeLicense(0) runs before PutLicKey. Only a True result from PutLicKey
                    ' closes the form.
                    cls._keyCheck.RemakeLicense(0)

                    If cls._keyCheck.PutLicKey(drt(cKey).ToString) Then
                        StatusLabel.Text = "Congratulation! System activation success."
                        MsgBox("Activate successful", MsgBoxStyle.Information, "LMS")
                        Close()
                    Else
                        StatusLabel.Text = "System activation failed."
                    End If
                    ' Only the first matching row is processed. The Exit Sub here and the one
                    ' after the loop stop after a single pass.
                    Exit Sub
                Next
                Exit Sub
            Next
        End If
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click
        Dispose()
    End Sub

    ''' <summary>
    ''' Editing the code clears both credential fields. btnActivate picks its query path by whether
    ''' SecurityCode is empty.
    ''' </summary>
    Private Sub SecurityCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecurityCode.TextChanged
        Password.Text = String.Empty
        UserName.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Editing the user name or password clears the code, so the credential path is used on the
    ''' next click.
    ''' </summary>
    Private Sub UserName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserName.TextChanged
        SecurityCode.Text = String.Empty
    End Sub

    Private Sub Password_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Password.TextChanged
        SecurityCode.Text = String.Empty
    End Sub
    ''' <summary>
    ''' Runs a non-query on cnnServer, which must already be open because ExecuteNonQuery does not
    ''' open it. Any exception is caught and reported in a message box instead of being thrown to
    ''' GetRegStatus.
    ''' </summary>
    Public Sub ExecSQL(ByVal sql As String)
        Dim ObjCommand As New SqlClient.SqlCommand(sql, cnnServer)
        Try
            ObjCommand.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(50075, cStrSQLConnection)
        End Try
    End Sub

End Class
