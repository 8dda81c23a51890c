Imports System.IO
Imports System.Security.Cryptography
Imports GalleFen
Imports System.Data.SqlClient

''' <summary>
''' Wraps a KeyCheck instance and a set of licence stored procedures to register, validate,
''' activate, deactivate and refresh product and cover licences. Most key operations first call
''' InitLicenseAgent, which opens the key server and then initialises the licence key on Kc. Licence
''' files sit in SmartLicenseManager.LICENSE_DIRECTORY, each named after a serial key plus
''' "_lic.encrypt", and the activation methods delete the file when it is rejected. The database
''' checks treat any returned message row as a rejection. UpdateActiveUserInfo logs the activation
''' remotely and then downloads fresh licence files unless the serial key's force-recertify date has
''' not yet passed.
''' </summary>
Public Class SmartLicenseAgent
#Region "Private Member Data"
	Private Const KEY1 As Integer = 19291
	Private Const VALUE1 As Integer = 47514
	Private Const KEY2 As Integer = 32257
	Private Const VALUE2 As Integer = 65329
	Private Const KEY3 As Integer = 14085
	Private Const VALUE3 As Integer = 41002
	Private Const KEY4 As Integer = 34575
	Private Const VALUE4 As Integer = 40741
	Private Const KEY5 As Integer = 17163
	Private Const VALUE5 As Integer = 49168
	Private Const KEY6 As Integer = 24107
	Private Const VALUE6 As Integer = 3832
	Private Const KEY7 As Integer = 40903
	Private Const VALUE7 As Integer = 46115
	Private Const KEY8 As Integer = 27215
	Private Const VALUE8 As Integer = 37268
	Private Const KEY9 As Integer = 23364
	Private Const VALUE9 As Integer = 13985
	Private Const KEY10 As Integer = 7535
	Private Const VALUE10 As Integer = 22001
	Private Const KEY_XOR As Integer = 21930
	Private Const VALUE_XOR As Integer = 43605

	''' <summary>
	''' Ten-entry tables, filled only by InitHashTableArr, which the constructor calls.
	''' </summary>
	Private KeyTable(9) As UShort
	Private ValueTable(9) As UShort
	Private m_wValue As UShort
	''' <summary>
	''' Friend so the activation forms can be handed the same instance; CreateKc replaces it, and
	''' any state that InitLicenseAgent loaded into the old instance is not carried over.
	''' </summary>
	Friend Kc As KeyCheck
#End Region

	''' <summary>
	''' Builds Kc before filling the tables, so both are ready before any public method runs.
	''' </summary>
	Sub New()
		Kc = New KeyCheck(1748181651, 1, 0, 0, "<KEYCHECK_LICENSE_KEY>", "")
		Me.InitHashTableArr()
	End Sub
	''' <summary>
	''' Uses the same arguments as the constructor, so the new instance needs InitLicenseAgent again
	''' before it holds a loaded key.
	''' </summary>
	Public Sub CreateKc()
		Kc = New KeyCheck(1748181651, 1, 0, 0, "<KEYCHECK_LICENSE_KEY>", "")
	End Sub

	Sub InitHashTableArr()
		KeyTable(0) = 7921
		KeyTable(1) = 11179
		KeyTable(2) = 25263
		KeyTable(3) = 53925
		KeyTable(4) = 5793
		KeyTable(5) = 2945
		KeyTable(6) = 51821
		KeyTable(7) = 16357
		KeyTable(8) = 3822
		KeyTable(9) = 18629

		ValueTable(0) = 5071
		ValueTable(1) = 21860
		ValueTable(2) = 2687
		ValueTable(3) = 13680
		ValueTable(4) = 27205
		ValueTable(5) = 42157
		ValueTable(6) = 7798
		ValueTable(7) = 15297
		ValueTable(8) = 40180
		ValueTable(9) = 65444
    End Sub

    ''' <summary>
    ''' The order matters: the key server must be open before InitLicKey. Only a failed open shows a
    ''' message box, and a failed InitLicKey returns False silently.
    ''' </summary>
    Public Function InitLicenseAgent() As Boolean

        ' load the key file
        If Kc.OpenKeySrv(0) = False Then
            MsgBox(Kc.ErrStr, MsgBoxStyle.Critical, "Error Loading Key")
            Return False
        End If

        ' initialize the license key
        If Kc.InitLicKey() = False Then
            Return False
        End If
        Return True

	End Function

	''' <summary>
	''' Any exception from initialisation or the registration check becomes False, so callers cannot
	''' tell an error from an unregistered key.
	''' </summary>
	Public Function IsLicenseAgentRegister() As Boolean
		Try
			If InitLicenseAgent() = False Then
				Return False
			End If

			If Kc.IsRegistered() Then
				Return True
			Else
				Return False
			End If
        Catch
            Return False
        End Try

	End Function

	''' <summary>
	''' The result of InitLicenseAgent is ignored here, so validity comes solely from PutLicKey.
	''' </summary>
	Public Function IsLicenseKeyValid(ByVal sLicenseKey As String) As Boolean

		Call InitLicenseAgent()

		Return Kc.PutLicKey(sLicenseKey)

	End Function

	''' <summary>
	''' Shows a modal activation form that shares this agent's Kc and the caller's manager.
	''' </summary>
	Public Sub RegisterLicense(ByRef LicManager As SmartLicenseManager)

		Call InitLicenseAgent()

		Dim FrmActivate As New FormActivation(Kc, LicManager)
		FrmActivate.ShowDialog()

	End Sub
	''' <summary>
	''' Sets the deactivate flag before any deletion, and it stays set even if a delete fails.
	''' Errors are shown and not rethrown.
	''' </summary>
	Public Sub DeactivateLicense(ByRef LicManager As SmartLicenseManager)
		Try
			LicManager.IsClickDeactivate = True
			Dim i As Integer = 0
			Dim sLicPath As String

			' Runs at most two passes, and each pass reloads the licence by product name. A
			' non-empty cover key has its file deleted. An empty one sets i to 1 so that the loop
			' ends after that pass.
			For i = 0 To 1
				LicManager.FindLicenseByName(LicManager.SmartLicInfo.ProductName)
				If LicManager.SmartLicInfo.CoverProductSerialKey <> "" Then
					sLicPath = IO.Path.Combine(SmartLicenseManager.LICENSE_DIRECTORY, LicManager.SmartLicInfo.CoverProductSerialKey & "_lic.encrypt")
					If System.IO.File.Exists(sLicPath) Then
						My.Computer.FileSystem.DeleteFile(sLicPath)
					End If
				Else
					i = 1
				End If
			Next
			' The product licence file is deleted last, after any cover file.
			sLicPath = IO.Path.Combine(SmartLicenseManager.LICENSE_DIRECTORY, LicManager.SmartLicInfo.ProductSerialKey & "_lic.encrypt")
			If System.IO.File.Exists(sLicPath) Then
				My.Computer.FileSystem.DeleteFile(sLicPath)
			End If
		Catch ex As Exception
            MsgBox(ex.Message)
        End Try

	End Sub
	''' <summary>
	''' Rejects and deletes the named file when the expiry date is today or earlier, when the
	''' product serial key is empty, or when the licence key fails PutLicKey on the supplied agent.
	''' For example, an expiry equal to Today is already rejected.
	''' </summary>
	Public Function ActivateLicense(ByVal LicenseFileName As String, ByVal ProductName As String, ByRef LicenseManager As SmartLicenseManager,
								   ByRef LicenseAgent As SmartLicenseAgent) As Boolean
		Try
			Call LicenseManager.FindLicenseByName(ProductName)
			If LicenseManager.SmartLicInfo.FileExpiryDate <= Today Then
				MsgBox("This License File already expired, Activation Process Abort", MsgBoxStyle.Critical, "Activation Failed")
                System.IO.File.Delete(IO.Path.Combine(SmartLicenseManager.LICENSE_DIRECTORY, LicenseFileName))
                Return False
            Else
                If LicenseManager.SmartLicInfo.ProductSerialKey <> "" Then
                    If LicenseAgent.IsLicenseKeyValid(LicenseManager.SmartLicInfo.ProductLicenseKey) = False Then
                        MsgBox("Invalid License File. License Key does not Match with Registration Key" & Environment.NewLine & "Process Abort!", MsgBoxStyle.Exclamation, "Activation Failed")
                        IO.File.Delete(IO.Path.Combine(SmartLicenseManager.LICENSE_DIRECTORY, LicenseFileName))
                        Return False
                    End If

                    MsgBox("Product Activation Completed", MsgBoxStyle.Information, "Activation Completed")
                    Return True
                Else
                    IO.File.Delete(IO.Path.Combine(SmartLicenseManager.LICENSE_DIRECTORY, LicenseFileName))
                    MsgBox("Activation Failed, Please Verify the License File with Vendor.")
                    Return False
                End If
            End If

		Catch ex As Exception
			MsgBox("Activation Failed" & ControlChars.NewLine & ex.Message)
			Return False
		End Try
	End Function
	''' <summary>
	''' The Boolean result is returned boxed as Object. A fresh manager and agent are built, so the
	''' check does not depend on this instance's state.
	''' </summary>
	Public Function IsProductActivate(ProductName As String) As Object
		Dim Smartlic As New SmartLicenseManager
		Dim LicenseAgent1 As New SmartLicenseAgent

		Smartlic.FindLicenseByName(ProductName)
		' And, not AndAlso, is used here, so the licence key is checked even when the serial key
		' is empty.
		If Smartlic.SmartLicInfo.ProductSerialKey <> "" And LicenseAgent1.IsLicenseKeyValid(Smartlic.SmartLicInfo.ProductLicenseKey) = True Then
			Return True
		Else
			Return False
		End If
	End Function

	''' <summary>
	''' PfCheckSerialKey reports problems as rows with a MSG column. An empty table means the key is
	''' accepted.
	''' </summary>
	Public Function CheckSerialKey(ProductToActivate As String,
							  SerialKey As String, SecurityCode As String, IsReActivate As String) As Boolean
		Dim r As System.Data.DataRow
		Dim dtMessage As System.Data.DataTable
		Dim command As SmartCommand
		Dim msglist As EldeNixErrMsgList

		command = New SmartCommand("Exec PfCheckSerialKey @ProductToActivate#s,@SerialKey#s,@SecurityCode#s,@IsReactivate#s")
		command.SetParameter("ProductToActivate", ProductToActivate)
		command.SetParameter("SerialKey", SerialKey)
		command.SetParameter("SecurityCode", SecurityCode)
		command.SetParameter("IsReActivate", IsReActivate)
		msglist = New EldeNixErrMsgList
		dtMessage = command.ExecuteDataTable(msglist)

		If dtMessage.Rows.Count > 0 Then
			' Returning inside the loop means only the first message is shown.
			For Each r In dtMessage.Rows
				MsgBox(r("MSG").ToString(), MsgBoxStyle.Exclamation, "Activation Failed")
				Return False
			Next
		Else
			Return True
		End If
	End Function

	''' <summary>
	''' Every exception is swallowed, so logging the activation or refreshing files never reaches
	''' the caller. The IP is the first address in the host entry, and the MAC comes from
	''' GetMacAddress.
	''' </summary>
	Public Sub UpdateActiveUserInfo(ByVal RegKey As String, ByVal CompanyName As String, ByVal CompanyRoc As String, ByVal ProductSerialKey As String, ByVal CoverSerialKey As String)

		Dim myHostInfo As System.Net.IPHostEntry
		Dim myCommand As SmartCommand
		Dim myMsgList As EldeNixErrMsgList

        Try
            myHostInfo = System.Net.Dns.GetHostByName(System.Net.Dns.GetHostName)
            GalleFen.SmartIMSSocket.Instance.InitSocketInstance(
                String.Format("{0}:{1}/bin", "http://license-server.example", "8000"))
            ' The insert and any file refresh happen only after this login succeeds. A failed
            ' login skips them silently.
            If GalleFen.SmartIMSSocket.Instance.LoginWithEncryptPassword("LICENSE", "<ENCRYPTED_PASSWORD>", "SmartLicense") = True Then
                myCommand = New SmartCommand("Exec pfInsertAcLicenseActive @RegKey#s,@CompanyName#s,@CompanyRoc#s," &
                                             "@SerialKey#s,@CoverSerialKey#s,@LoginDate#t,@IPAddress#s,@hostname#s,@MacAddress#s")
				myMsgList = New EldeNixErrMsgList
				myCommand.SetParameter("RegKey", RegKey)
				myCommand.SetParameter("CompanyName", CompanyName)
				myCommand.SetParameter("CompanyRoc", CompanyRoc)
				myCommand.SetParameter("SerialKey", ProductSerialKey)
				myCommand.SetParameter("CoverSerialKey", CoverSerialKey.ToString)
				myCommand.SetParameter("LoginDate", Now.ToString)
				myCommand.SetParameter("IPAddress", myHostInfo.AddressList.GetValue(0).ToString)
				myCommand.SetParameter("hostname", System.Net.Dns.GetHostName)
				myCommand.SetParameter("MacAddress", GetMacAddress)

				myCommand.ExecuteNonQueryCommand(myMsgList)
				' Files are re-downloaded only when the force-recertify date is already past. The
				' cover file is fetched only when a cover key was given.
				If CheckKeyForceRecertifyDate(ProductSerialKey) = False Then
					RetrieveLicenseFile(ProductSerialKey)
					If CoverSerialKey <> "" Then
						RetrieveLicenseFile(CoverSerialKey)
					End If
				End If
			End If
		Catch ex As Exception

		End Try


	End Sub

	'Cover Activation
	Public Sub RegisterCoverLicense(ByRef LicManager As SmartLicenseManager)

		Call InitLicenseAgent()

		' Same flow as RegisterLicense, but with the cover activation form.
		Dim FrmActivate As New FormCoverActivation(Kc, LicManager)
		FrmActivate.ShowDialog()

	End Sub
	''' <summary>
	''' Succeeds only when the file name, with "_lic.encrypt" removed, equals the stored cover
	''' serial key. For example, "XYZ_lic.encrypt" becomes "XYZ". Any mismatch deletes the file.
	''' </summary>
	Public Function ActivateCoverLicense(ByVal LicenseFileName As String, ByVal ProductName As String, ByRef LicenseManager As SmartLicenseManager,
										 ByRef LicenseAgent As SmartLicenseAgent) As Boolean
		Try
			Call LicenseManager.FindLicenseByName(ProductName)
			If LicenseManager.SmartLicInfo.CoverProductSerialKey = LicenseFileName.Replace("_lic.encrypt", String.Empty) Then
				MsgBox("Cover Activation Completed", MsgBoxStyle.Information, "Activation Completed")
				Return True
			Else
				IO.File.Delete(IO.Path.Combine(SmartLicenseManager.LICENSE_DIRECTORY, LicenseFileName))
				MsgBox("Cover Activation Failed, Please Verify the License File with Vendor.")
				Return False
			End If
		Catch ex As Exception
			MsgBox("Cover Activation Failed" & ControlChars.NewLine & ex.Message)
			Return False
		End Try
	End Function

	''' <summary>
	''' Follows the same message-row rule as CheckSerialKey, but for a product and cover key pair.
	''' </summary>
	Public Function CheckCoverSerialKey(ProductSerialKey As String,
							  CoverSerialKey As String, SecurityCode As String) As Boolean
		Dim r As System.Data.DataRow
		Dim dtMessage As System.Data.DataTable
		Dim command As SmartCommand
		Dim msglist As EldeNixErrMsgList

		command = New SmartCommand("Exec PfCheckCoverSerialKey @ProductSerialKey#s,@CoverSerialKey#s,@SecurityCode#s")
		command.SetParameter("ProductSerialKey", ProductSerialKey)
		command.SetParameter("CoverSerialKey", CoverSerialKey)
		command.SetParameter("SecurityCode", SecurityCode)
		msglist = New EldeNixErrMsgList
		dtMessage = command.ExecuteDataTable(msglist)

		If dtMessage.Rows.Count > 0 Then
			For Each r In dtMessage.Rows
				MsgBox(r("MSG").ToString(), MsgBoxStyle.Exclamation, "Activation Failed")
				Return False
			Next
		Else
			Return True
		End If
	End Function
	''' <summary>
	''' Reads only the first row of PfCheckIsNewCover. No row, or any other error, is caught and
	''' returns False after a message.
	''' </summary>
	Public Function CheckIsNewCoverKey(ProductSerialKey As String, CoverSerialKey As String) As Boolean
		Dim OldCoverKey As String
		Dim dtCoverKey As System.Data.DataTable
		Dim Msglist As EldeNixErrMsgList
		Dim IsCoverActive As String
		Dim IsNewCover As Boolean

		Try
			Dim command As New SmartCommand("Exec PfCheckIsNewCover @ProductSerialKey#s,@CoverSerialKey#s")
			command.SetParameter("ProductSerialKey", ProductSerialKey)
			command.SetParameter("CoverSerialKey", CoverSerialKey)
			Msglist = New EldeNixErrMsgList
			dtCoverKey = command.ExecuteDataTable(Msglist)
			' A non-empty CoverForSerialKey means the cover is already tied to a product, so
			' activation is skipped.
			If dtCoverKey.Rows(0).Item("CoverForSerialKey") <> "" Then 'Found Product Serial Key
				IsCoverActive = "Y"
			Else
				IsCoverActive = "N"
			End If
			If dtCoverKey.Rows(0).Item("CoverRegKey") = "" Then
				IsNewCover = True
			Else
				IsNewCover = False
			End If
			OldCoverKey = dtCoverKey.Rows(0).Item("CoverProductCode")
			' Activates the cover with the old product code and the year count from the same row,
			' recording the user as "Online".
			If IsCoverActive = "N" Then
				command = New SmartCommand("Exec pfActivateSmartCover @UserID#s,@ProductSerialKey#s,@CoverSerialKey#s,@IsCoverActive#s,@CoverProductCode#s,@YearsToCover#s")
				command.SetParameter("UserID", "Online")
				command.SetParameter("ProductSerialKey", ProductSerialKey)
				command.SetParameter("CoverSerialKey", CoverSerialKey)
				command.SetParameter("IsCoverActive", IsCoverActive)
				command.SetParameter("CoverProductCode", OldCoverKey)
				command.SetParameter("YearsToCover", dtCoverKey.Rows(0).Item("YearToCover"))
				command.ExecuteNonQueryCommand(Msglist)
            End If

            Return True
        Catch ex As Exception
            MsgBox("Cover Activation Failed" & ControlChars.NewLine & ex.Message)
            Return False
        End Try
    End Function
	''' <summary>
	''' Skips the download when the file exists and was written today. In that case Exit Function
	''' returns the default False, not True.
	''' </summary>
	Public Function RetrieveLicenseFile(ProductSerialKey As String) As Boolean
		Try
			If System.IO.File.Exists(IO.Path.Combine(SmartLicenseManager.LICENSE_DIRECTORY,
									 ProductSerialKey & "_lic.encrypt")) Then
				If System.IO.File.GetLastWriteTime(IO.Path.Combine(SmartLicenseManager.LICENSE_DIRECTORY,
												   ProductSerialKey & "_lic.encrypt")).Date = Today Then
					Exit Function
				End If
			End If

			Dim strEncryptLicName As String = String.Empty
			' The downloaded file is saved under strEncryptLicName as it stands after
			' LicenseFileEncrypt. FileMode.Create overwrites an existing file.
			SmartConnectionLib.Instance.SmartDynamicSQL.LicenseFileEncrypt(ProductSerialKey, strEncryptLicName)
			Dim ReturnFile As RemObjects.SDK.Types.Binary = SmartConnectionLib.Instance.SmartDynamicSQL.DownloadFile(strEncryptLicName)
			' A Nothing download writes nothing, but the method still returns True.
			If Not ReturnFile Is Nothing Then
				Using file As FileStream = New FileStream(IO.Path.Combine(SmartLicenseManager.LICENSE_DIRECTORY, strEncryptLicName), FileMode.Create, System.IO.FileAccess.Write)
					ReturnFile.SaveToStream(file)
					file.Flush()
					file.Close()
				End Using
			End If
			Return True
		Catch
			Return False
		End Try
    End Function

    ''' <summary>
    ''' Returns the first interface, in the order GetAllNetworkInterfaces gives, with a non-empty
    ''' physical address. It returns "" when none has one or on error.
    ''' </summary>
    Private Function GetMacAddress() As String
        Try
            Dim ni As System.Net.NetworkInformation.NetworkInterface = Nothing
            Dim mac As String = ""

            For Each ni In System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
				If ni.GetPhysicalAddress.ToString <> "" Then
					Return ni.GetPhysicalAddress.ToString
				End If
			Next
			Return ""
		Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Function CheckKeyForceRecertifyDate(ProductSerialKey As String) As Boolean
        Dim myTable As System.Data.DataTable
        Dim mycommand As SmartCommand
        Dim myMsgList As EldeNixErrMsgList

        ' A null ForceRecertifyDate becomes yesterday on the server, so the comparison below gives
        ' False and a refresh follows.
        mycommand = New SmartCommand("Select IsNull(ForceRecertifyDate,GetDate()-1) as ForceRecertifyDate " &
                                     "From AcLicenseInfo Where SerialKey = @SerialKey#s")
        mycommand.SetParameter("SerialKey", ProductSerialKey)
        myMsgList = New EldeNixErrMsgList
        myTable = mycommand.ExecuteDataTable(myMsgList)
        ' With a date equal to today the result is True, so no download happens. A missing row
        ' throws to the caller.
        If myTable.Rows(0).Item("ForceRecertifyDate") >= Now.Date Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' On any error the result stays the default Date value, because the exception is swallowed.
    ''' </summary>
    Public Function GetServerDateTime() As Date
        Try
            Dim myTable As System.Data.DataTable
            Dim myMsgList As EldeNixErrMsgList
            Dim mycommand As New SmartCommand("Select GetDate() as ServerDateTime")
            myMsgList = New EldeNixErrMsgList
            myTable = mycommand.ExecuteDataTable(myMsgList)
            GetServerDateTime = myTable.Rows(0).Item("ServerDateTime")
        Catch ex As Exception

        End Try

    End Function
    Public Function CheckIsCoverDateValid(CoverSerialKey As String) As Boolean
        Dim myTable As System.Data.DataTable
        Dim mycommand As SmartCommand
        Dim myMsgList As EldeNixErrMsgList

        Try
            mycommand = New SmartCommand("Select GetDate() as ServerDateTime,CoverExpiryDate From AcLicenseInfo " &
                                         "Where SerialKey = @SerialKey#s")
            mycommand.SetParameter("SerialKey", CoverSerialKey)
            myMsgList = New EldeNixErrMsgList
            myTable = mycommand.ExecuteDataTable(myMsgList)
            ' Only the server date is used, with its time dropped. An expiry equal to the server
            ' date is already invalid.
            If CDate(myTable.Rows(0).Item("CoverExpiryDate")) > CDate(myTable.Rows(0).Item("ServerDateTime")).Date Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' Any failure, such as a missing row or a null expiry, treats the cover as valid.
            Return True
        End Try
    End Function
End Class
