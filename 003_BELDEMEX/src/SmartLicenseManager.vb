' Finds the license that unlocks a named module by scanning the license folder for encrypted
' files, decrypting and deserializing each one, and copying the matching module's data into a
' SmartLicenseInfo. FindLicenseByName drives the scan. For each file, RetrieveLicenseInfo fills
' FLicenseInfo, then Validate_License reads it into a fresh FSmartLicenseInfo, and the candidate
' with the latest activation date wins. Validate_License then looks for a matching cover entry
' through Validate_SmartCover_License, which collects candidates in FCoverInfoCollection. Files
' that fail to decrypt go to DownloadCorruptLicnesefile, which can re-enter FindLicenseByName. A
' winning license also starts a background user update, and a blocked license arms a timer that
' opens the registration flow.
Imports System.Data
Imports System.Threading
Imports System.Xml.Serialization
Imports GalleFen
Imports System.IO

Public Class SmartLicenseManager

    ''' <summary>
    ''' Shared and mutable, so when FindLicenseByName switches to the fallback folder, every
    ''' instance in the process uses that folder afterwards.
    ''' </summary>
    Public Shared LICENSE_DIRECTORY As String = "C:\Documents and Settings\All Users\EldeNix\SmartLicense"
    ''' <summary>
    ''' The text stripped from a file name to get the serial key used to decrypt it.
    ''' </summary>
    Public Const LICENSE_FILE_SUFFIX As String = "_lic.encrypt"
    ''' <summary>
    ''' Search pattern for GetFiles. A file that ends in .encrypt without the suffix keeps its whole
    ''' name as the key.
    ''' </summary>
    Private Const LICENSE_FILE_EXTENTION As String = "*.encrypt"
    ''' <summary>
    ''' Put in front of the module key to build the cover object name that
    ''' Validate_SmartCover_License looks for.
    ''' </summary>
    Private Const COVER_NAME_PREFIX As String = "Cover-"

    ''' <summary>
    ''' The license most recently read by the two-argument RetrieveLicenseInfo or by
    ''' ReadLicenseFile. Validate_License reads only this field.
    ''' </summary>
    Private FLicenseInfo As SerializeLicenseInfo
    ''' <summary>
    ''' Working result. It is reset for every file scanned and is the object LicenseInfo callers see
    ''' through SmartLicInfo.
    ''' </summary>
    Private FSmartLicenseInfo As SmartLicenseInfo
    ''' <summary>
    ''' Rebuilt on each activated Validate_License call, so cover candidates from earlier calls do
    ''' not carry over.
    ''' </summary>
    Private FCoverInfoCollection As SmartLicenseInfoCollection

    Public FIsClickDeactivate As Boolean   ' Set true for Admin Deactivate All
    ''' <summary>
    ''' A Windows Forms timer, so its Tick runs on the UI thread that created it.
    ''' </summary>
    Private ShowDeactivateTimer As New System.Windows.Forms.Timer

    ''' <summary>
    ''' Returns result, which this method never assigns; callers read the outcome through
    ''' SmartLicInfo. The method can be re-entered from DownloadCorruptLicnesefile while its own
    ''' file loop is still running.
    ''' </summary>
    Public Function FindLicenseByName(ByVal strModuleName As String) As Boolean
        Dim result As Boolean
        Dim strKey As String
        Dim aryLicenseInfo() As FileInfo
        Dim DirInfo As DirectoryInfo
        Dim SmartLicenseInfoCol As SmartLicenseInfoCollection

        ' Uses the fallback folder when the shared documents folder is missing.
        If Not System.IO.Directory.Exists("C:\Documents and Settings\All Users") Then
            LICENSE_DIRECTORY = "C:\EldeNix\SmartLicense"
        End If

        strKey = strModuleName.ToUpper             ' Uppercase all characters for comparison

        ' If creating the preferred folder throws, it switches to the fallback folder. A second
        ' failure is not caught, so it reaches the caller.
        Try
            If Not Directory.Exists(LICENSE_DIRECTORY) Then
                Directory.CreateDirectory(LICENSE_DIRECTORY)
            End If
        Catch
            LICENSE_DIRECTORY = "C:\EldeNix\SmartLicense"
            Directory.CreateDirectory(LICENSE_DIRECTORY)
        End Try

        ' Lists the candidate files once. Files repaired or deleted later in this call are not
        ' listed again until another scan runs.
        DirInfo = New DirectoryInfo(LICENSE_DIRECTORY)
        aryLicenseInfo = DirInfo.GetFiles(LICENSE_FILE_EXTENTION)

        ' Template for every candidate. It holds only the site link and the product name, which
        ' DownloadCorruptLicnesefile later reads to retry.
        FSmartLicenseInfo = New SmartLicenseInfo
        FSmartLicenseInfo.EldeNixWebSite = "http://www.vendor.example"

        FSmartLicenseInfo.ProductName = strModuleName
        ' Kept aside so each file starts from the same blank state and no field from an earlier
        ' file can leak into a later one.
        Dim freshInfo As SmartLicenseInfo = FSmartLicenseInfo.Clone()
        SmartLicenseInfoCol = New SmartLicenseInfoCollection
        For Each fi As System.IO.FileInfo In aryLicenseInfo
            Dim serialKey As String
            ' For example, a file named ABC123_lic.encrypt gives the key ABC123, which is also the
            ' decryption key.
            serialKey = fi.Name.Replace(LICENSE_FILE_SUFFIX, String.Empty)
            ' A file that cannot be decrypted or deserialized goes to repair, and the loop then
            ' moves on to the next file.
            If Not RetrieveLicenseInfo(serialKey, fi.FullName) Then
                DownloadCorruptLicnesefile(serialKey, fi.FullName)
            Else
                ' Reset before validating, because Validate_License writes straight into
                ' FSmartLicenseInfo.
                FSmartLicenseInfo = freshInfo.Clone()
                ' Validate_License receives the upper-cased key, since its header comparisons
                ' expect upper case.
                If Validate_License(strKey) Then
                    SmartLicenseInfoCol.Add(FSmartLicenseInfo.Clone())
                End If
            End If
        Next
        ' Picks the candidate with the latest ProductActivationDate. On a tie the earlier file
        ' wins, because only a strictly later date replaces it.
        Dim finalLicInfo As SmartLicenseInfo = Nothing
        For Each lic As SmartLicenseInfo In SmartLicenseInfoCol
            If finalLicInfo Is Nothing Then
                finalLicInfo = lic
            Else
                If lic.ProductActivationDate > finalLicInfo.ProductActivationDate Then
                    finalLicInfo = lic
                End If
            End If
        Next
        ' If nothing matched, or the admin deactivate flag is set, FSmartLicenseInfo keeps the
        ' state of the last file processed, or the blank template if no file was read. The block
        ' check below then uses that state.
        If SmartLicenseInfoCol.Count > 0 And Not IsClickDeactivate Then
            FSmartLicenseInfo = finalLicInfo
            ' The thread reads FSmartLicenseInfo when it runs, not when it is started. A later
            ' call that replaces the field can change what gets sent.
            Dim thread1 As Thread = New Thread(AddressOf UpdateActiveUserInfoThreading)
            thread1.Start()
        End If

        ' ProductBlockFromDate defaults to a far-future date when the column is null, so a block
        ' flag with no date never fires here.
        If FSmartLicenseInfo.ProductIsBlock And Now.Date >= FSmartLicenseInfo.ProductBlockFromDate Then
            'Show Deactivate
            AddHandler ShowDeactivateTimer.Tick, AddressOf ShowDeactivateTimer_Tick
            ' 10000 ms gives a 10-second delay before the registration flow opens.
            ShowDeactivateTimer.Interval = 10000
            ShowDeactivateTimer.Start()
        End If

        Return result
    End Function

    ''' <summary>
    ''' Stops the timer first so the registration flow runs once per arming and not every 10
    ''' seconds.
    ''' </summary>
    Private Sub ShowDeactivateTimer_Tick(ByVal obj As System.Object, ByVal e As System.EventArgs)
        Dim license As New SmartLicenseAgent
        ' RegisterLicense gets this manager, so it can read the current SmartLicInfo.
        ShowDeactivateTimer.Stop()
        license.RegisterLicense(Me)
    End Sub


    ''' <summary>
    ''' Fills FSmartLicenseInfo from FLicenseInfo and returns True if an active header matches the
    ''' key. The caller must have just loaded FLicenseInfo and reset FSmartLicenseInfo.
    ''' </summary>
    Private Function Validate_License(ByVal strSearchName As String) As Boolean
        Dim result As Boolean
        Dim intUserCount As Integer

        ' Header rows are module entitlements. A row can match the DYNAMOD branch and the
        ' exact-name branch in the same pass.
        For Each drHeader As DataRow In FLicenseInfo.AcLicenseInfoModuleH.Rows

            ' For the key DYNAMOD this branch has no Exit For, so every active header starting
            ' with DYNAMOD is folded in. For example, an STD-Accounting row with 3 users and a
            ' PRO-Inventory row with 2 users give ProductLicenseUserCount 5.
            If strSearchName.Equals("DYNAMOD") Then
                If drHeader("AcLicenseModuleHID").ToString().Length > 7 AndAlso drHeader("AcLicenseModuleHID").ToString.Substring(0, 7).ToUpper.Equals("DYNAMOD") AndAlso drHeader("Active").ToString().ToUpper().Equals("Y") Then

                    result = True
                    With FSmartLicenseInfo
                        .AcLicenseModuleHID = drHeader("AcLicenseModuleHID").ToString()
                        .ProductLicenseType = drHeader("LicenseType").ToString()
                        .FileExpiryDate = FLicenseInfo.FileExpiryDate
                        ' Convert.ToInt32 throws on a null or non-numeric NumberOfUser. That
                        ' exception is outside the Try below, so it reaches FindLicenseByName.
                        intUserCount = Convert.ToInt32(drHeader("NumberOfUser"))

                        If drHeader("AcLicenseModuleHID").ToString().Equals("DynaMod-STD-Accounting") Then
                            .DynaMod_STD_Accounting_UserCount = intUserCount
                        ElseIf drHeader("AcLicenseModuleHID").ToString().Equals("DynaMod-STD-Inventory") Then
                            .DynaMod_STD_Inventory_UserCount = intUserCount
                        ElseIf drHeader("AcLicenseModuleHID").ToString().Equals("DynaMod-STD-Full") Then
                            .DynaMod_STD_Full_UserCount = intUserCount
                        ElseIf drHeader("AcLicenseModuleHID").ToString().Equals("DynaMod-PRO-Accounting") Then
                            .DynaMod_PRO_Accounting_UserCount = intUserCount
                        ElseIf drHeader("AcLicenseModuleHID").ToString().Equals("DynaMod-PRO-Inventory") Then
                            .DynaMod_PRO_Inventory_UserCount = intUserCount
                        ElseIf drHeader("AcLicenseModuleHID").ToString().Equals("DynaMod-PRO-Full") Then
                            .DynaMod_PRO_Full_UserCount = intUserCount
                        ElseIf drHeader("AcLicenseModuleHID").ToString().Equals("DynaMod-ENT-Accounting") Then
                            .DynaMod_ENT_Accounting_UserCount = intUserCount
                        ElseIf drHeader("AcLicenseModuleHID").ToString().Equals("DynaMod-ENT-Inventory") Then
                            .DynaMod_ENT_Inventory_UserCount = intUserCount
                        ElseIf drHeader("AcLicenseModuleHID").ToString().Equals("DynaMod-ENT-Full") Then
                            .DynaMod_ENT_Full_UserCount = intUserCount
                        End If

                        ' Recomputed after every matching row, so the total always reflects all
                        ' editions seen so far.
                        .ProductLicenseUserCount = .DynaMod_STD_Accounting_UserCount + _
                                                   .DynaMod_STD_Inventory_UserCount + _
                                                   .DynaMod_STD_Full_UserCount + _
                                                   .DynaMod_PRO_Accounting_UserCount + _
                                                   .DynaMod_PRO_Inventory_UserCount + _
                                                   .DynaMod_PRO_Full_UserCount + _
                                                   .DynaMod_ENT_Accounting_UserCount + _
                                                   .DynaMod_ENT_Inventory_UserCount + _
                                                   .DynaMod_ENT_Full_UserCount
                    End With

                    ' Errors here show a message but leave result True, along with any header
                    ' fields already set.
                    Try
                        With FLicenseInfo.AcLicenseInfo
                            FSmartLicenseInfo.ProductSerialKey = .Rows(0)("SerialKey").ToString()
                            FSmartLicenseInfo.ProductRegKey = .Rows(0)("RegKey").ToString()
                            FSmartLicenseInfo.ProductLicenseKey = .Rows(0)("LicenseKey").ToString()

                            ' The license key is checked locally after CreateKc. A void flag below
                            ' overrides the outcome to False.
                            Dim km As New SmartLicenseAgent
                            km.CreateKc()
                            FSmartLicenseInfo.ProductIsActivate = km.IsLicenseKeyValid(FSmartLicenseInfo.ProductLicenseKey)
                            FSmartLicenseInfo.ProductRegisteredToCompanyName = .Rows(0)("CompanyName").ToString()
                            FSmartLicenseInfo.ProductRegisteredToCompanyROC = .Rows(0)("CompanyRoc").ToString()
                            ' A null activation date becomes a very early sentinel, so such a
                            ' license loses the latest-activation choice in FindLicenseByName.
                            If Not IsDBNull(.Rows(0)("ActivateDate")) Then
                                FSmartLicenseInfo.ProductActivationDate = Convert.ToDateTime(.Rows(0)("ActivateDate"))
                            Else
                                FSmartLicenseInfo.ProductActivationDate = #01/01/1899#
                            End If

                            ' Only an upper-cased Y counts as blocked. Any other value, including
                            ' empty, means not blocked.
                            FSmartLicenseInfo.ProductIsBlock = .Rows(0)("IsBlock").ToString.ToUpper.Equals("Y")
                            If Not IsDBNull(.Rows(0)("BlockFromDate")) Then
                                FSmartLicenseInfo.ProductBlockFromDate = Convert.ToDateTime(.Rows(0)("BlockFromDate"))
                            Else
                                FSmartLicenseInfo.ProductBlockFromDate = #01/01/3000#
                            End If

                            If Not IsDBNull(.Rows(0)("BlockMessage")) Then
                                FSmartLicenseInfo.ProductBlockMessage = .Rows(0)("BlockMessage").ToString
                            End If

                            FSmartLicenseInfo.ProductIsVoid = .Rows(0)("IsVoid").ToString.ToUpper.Equals("Y")

                            ' Void takes priority over a valid key.
                            If FSmartLicenseInfo.ProductIsVoid Then FSmartLicenseInfo.ProductIsActivate = False
                            ' Country codes 60 and 65 map to names. Any other code leaves
                            ' ProductCountryName as it was.
                            If .Rows(0)("CountryID").ToString.Equals("60") Then
                                FSmartLicenseInfo.ProductCountryName = "Malaysia"
                            ElseIf .Rows(0)("CountryID").ToString.Equals("65") Then
                                FSmartLicenseInfo.ProductCountryName = "Singapore"
                            End If

                            FSmartLicenseInfo.ServiceProviderName = .Rows(0)("DealerCompany").ToString
                            FSmartLicenseInfo.ServiceProviderContactPerson = .Rows(0)("DealerContact").ToString
                            FSmartLicenseInfo.ServiceProviderTelephone = .Rows(0)("DealerTelephone").ToString
                            FSmartLicenseInfo.ServiceProviderFax = .Rows(0)("DealerFax").ToString
                            FSmartLicenseInfo.ServiceProviderEmail = .Rows(0)("DealerEmail").ToString
                            FSmartLicenseInfo.ServiceProviderWebSite = .Rows(0)("DealerWebsite").ToString

                            Dim aryLicModuleD() As DataRow
                            ' Special-module flags come from detail rows under a fixed header
                            ' name, not from the row matched above.
                            aryLicModuleD = FLicenseInfo.AcLicenseInfoModuleD.Select(String.Format("AcLicenseModuleHID='{0}'", "DynaMod-Special Module"))

                            ' The flags are only ever set to True, never cleared, so a later
                            ' disallowed row cannot undo an earlier allowed one.
                            For Each drDetail As DataRow In aryLicModuleD
                                If drDetail("AcLicenseObjectID").ToString().Equals("Business Intelligence") Then
                                    If drDetail("IsAllow").ToString().Equals("Y") Then
                                        FSmartLicenseInfo.DynaMod_SpecialModule_BusinessIntelligence = drDetail("IsAllow").ToString().Equals("Y")
                                    End If
                                End If

                                If drDetail("AcLicenseObjectID").ToString().Equals("Stock Matrix") Then
                                    If drDetail("IsAllow").ToString().Equals("Y") Then
                                        FSmartLicenseInfo.DynaMod_SpecialModule_StockMatrix = drDetail("IsAllow").ToString().Equals("Y")
                                    End If
                                End If
                            Next

                        End With
                    Catch ex As Exception
                        ' Shows the full exception text to the user and continues the header loop.
                        MsgBox(ex.ToString)
                    End Try
                End If
            End If

            ' An exact, case-insensitive match on the header ID. Only the first active match is
            ' used, because of the Exit For below.
            If drHeader("AcLicenseModuleHID").ToString().ToUpper.Equals(strSearchName) AndAlso drHeader("Active").ToString().ToUpper.Equals("Y") Then

                result = True

                With FSmartLicenseInfo
                    .AcLicenseModuleHID = drHeader("AcLicenseModuleHID").ToString()
                    .ProductLicenseType = drHeader("LicenseType").ToString()
                    ' Unlike the DYNAMOD branch, this overwrites the user count with this single
                    ' row's value.
                    .ProductLicenseUserCount = Convert.ToInt32(drHeader("NumberOfUser"))
                    .FileExpiryDate = FLicenseInfo.FileExpiryDate
                End With

                Try
                    With FLicenseInfo.AcLicenseInfo
                        FSmartLicenseInfo.ProductSerialKey = .Rows(0)("SerialKey").ToString()
                        FSmartLicenseInfo.ProductRegKey = .Rows(0)("RegKey").ToString()
                        FSmartLicenseInfo.ProductLicenseKey = .Rows(0)("LicenseKey").ToString()

                        Dim km As New SmartLicenseAgent
                        km.CreateKc()
                        FSmartLicenseInfo.ProductIsActivate = km.IsLicenseKeyValid(FSmartLicenseInfo.ProductLicenseKey)

                        FSmartLicenseInfo.ProductRegisteredToCompanyName = .Rows(0)("CompanyName").ToString()
                        FSmartLicenseInfo.ProductRegisteredToCompanyROC = .Rows(0)("CompanyRoc").ToString()
                        If Not IsDBNull(.Rows(0)("ActivateDate")) Then
                            FSmartLicenseInfo.ProductActivationDate = Convert.ToDateTime(.Rows(0)("ActivateDate"))
                        Else
                            FSmartLicenseInfo.ProductActivationDate = #01/01/1899#
                        End If
                        FSmartLicenseInfo.ProductIsBlock = .Rows(0)("IsBlock").ToString.ToUpper.Equals("Y")
                        If Not IsDBNull(.Rows(0)("BlockFromDate")) Then
                            FSmartLicenseInfo.ProductBlockFromDate = Convert.ToDateTime(.Rows(0)("BlockFromDate"))
                        Else
                            FSmartLicenseInfo.ProductBlockFromDate = #01/01/3000#
                        End If
                        If Not IsDBNull(.Rows(0)("BlockMessage")) Then
                            FSmartLicenseInfo.ProductBlockMessage = .Rows(0)("BlockMessage").ToString
                        End If
                        FSmartLicenseInfo.ProductIsVoid = .Rows(0)("IsVoid").ToString.ToUpper.Equals("Y")

                        If FSmartLicenseInfo.ProductIsVoid Then FSmartLicenseInfo.ProductIsActivate = False
                        If .Rows(0)("CountryID").ToString.Equals("60") Then
                            FSmartLicenseInfo.ProductCountryName = "Malaysia"
                        ElseIf .Rows(0)("CountryID").ToString.Equals("65") Then
                            FSmartLicenseInfo.ProductCountryName = "Singapore"
                        End If

                        FSmartLicenseInfo.ServiceProviderName = .Rows(0)("DealerCompany").ToString
                        FSmartLicenseInfo.ServiceProviderContactPerson = .Rows(0)("DealerContact").ToString
                        FSmartLicenseInfo.ServiceProviderTelephone = .Rows(0)("DealerTelephone").ToString
                        FSmartLicenseInfo.ServiceProviderFax = .Rows(0)("DealerFax").ToString
                        FSmartLicenseInfo.ServiceProviderEmail = .Rows(0)("DealerEmail").ToString
                        FSmartLicenseInfo.ServiceProviderWebSite = .Rows(0)("DealerWebsite").ToString

                        Dim aryLicModuleD() As DataRow
                        ' Detail rows are filtered with the search key as written, in upper case.
                        aryLicModuleD = FLicenseInfo.AcLicenseInfoModuleD.Select(String.Format("AcLicenseModuleHID='{0}'", strSearchName))

                        For Each drDetail As DataRow In aryLicModuleD
                            ' For these keys, the first allowed detail row names the module and
                            ' ends the scan. Disallowed rows are skipped.
                            If strSearchName = "SMARTBIZSQL" Or strSearchName = "SMARTBIZSOLUTION" Then
                                If drDetail("IsAllow").ToString.Equals("Y") Then
                                    FSmartLicenseInfo.SmartBizModuleName = drDetail("AcLicenseObjectID").ToString()
                                    Exit For
                                Else
                                    Continue For
                                End If
                            ElseIf strSearchName = "I-CENTER" Then
                                ' For I-CENTER, each recognized feature is switched on only when
                                ' its row allows it.
                                If drDetail("AcLicenseObjectID").ToString().Equals("Business Intelligence") Then
                                    If drDetail("IsAllow").ToString().Equals("Y") Then
                                        FSmartLicenseInfo.ICenter_Allow_Business_Intelligence = drDetail("IsAllow").ToString().Equals("Y")
                                    End If
                                End If

                                If drDetail("AcLicenseObjectID").ToString().Equals("Promotion Module") Then
                                    If drDetail("IsAllow").ToString().Equals("Y") Then
                                        FSmartLicenseInfo.ICenter_Allow_Promotion = drDetail("IsAllow").ToString().Equals("Y")
                                    End If
                                End If
                            ElseIf strSearchName = "I-KIOSK" Or strSearchName = "ONEEZ" Or strSearchName = "ONEFNB" Or strSearchName = "TNP-FULL" Or strSearchName = "TNP-KIOSK" Or strSearchName = "TNP-RETAIL" Or strSearchName = "TOUCHFNB" Or strSearchName = "TOUCHPOS" Then
                                ' These POS-type keys share the same three integration flags.
                                ' Detail rows for any other key are read but ignored.
                                If drDetail("AcLicenseObjectID").ToString().Equals("POS-CCTV Integration") Then
                                    If drDetail("IsAllow").ToString().Equals("Y") Then
                                        FSmartLicenseInfo.POS_CCTV_Integration = drDetail("IsAllow").ToString().Equals("Y")
                                    End If
                                End If

                                If drDetail("AcLicenseObjectID").ToString().Equals("POS-INCard Integration") Then
                                    If drDetail("IsAllow").ToString().Equals("Y") Then
                                        FSmartLicenseInfo.POS_INCard_Integration = drDetail("IsAllow").ToString().Equals("Y")
                                    End If
                                End If

                                If drDetail("AcLicenseObjectID").ToString().Equals("POS-MIFARE Integration") Then
                                    If drDetail("IsAllow").ToString().Equals("Y") Then
                                        FSmartLicenseInfo.POS_MIFARE_Integration = drDetail("IsAllow").ToString().Equals("Y")
                                    End If
                                End If

                            End If
                        Next
                    End With
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try

                ' Stops after the first exact match, so duplicate header rows for one module are
                ' not merged.
                Exit For
            End If

        Next

        ' Cover lookup runs only for an activated license.
        If FSmartLicenseInfo.ProductIsActivate Then
            FCoverInfoCollection = New SmartLicenseInfoCollection
            ' For example, key I-CENTER searches for Cover-I-CENTER, which is upper-cased inside
            ' the call.
            Validate_SmartCover_License(COVER_NAME_PREFIX + strSearchName)
            Dim finalLicInfo As SmartLicenseInfo = Nothing
            ' Keeps the cover with the latest expiry date. Ties keep the first one found.
            For Each lic As SmartLicenseInfo In FCoverInfoCollection
                If finalLicInfo Is Nothing Then
                    finalLicInfo = lic
                Else
                    If lic.CoverExpiryDate > finalLicInfo.CoverExpiryDate Then
                        finalLicInfo = lic
                    End If
                End If
            Next
            If finalLicInfo IsNot Nothing Then
                With FSmartLicenseInfo
                    ' Cover data is copied only when the chosen cover targets this product's
                    ' serial key. Otherwise all cover fields keep their reset values.
                    If .ProductSerialKey = finalLicInfo.CoverSerialKey Then
                        .CoverIsSubscribe = finalLicInfo.CoverIsSubscribe
                        .CoverProductSerialKey = finalLicInfo.CoverProductSerialKey
                        .CoverSerialKey = finalLicInfo.CoverSerialKey
                        .CoverActivationDate = finalLicInfo.CoverActivationDate
                        .CoverExpiryDate = finalLicInfo.CoverExpiryDate
                        .CoverDaysToExpire = finalLicInfo.CoverDaysToExpire
                        .CoverYearVersion = finalLicInfo.CoverYearVersion
                    End If
                End With
            End If
        End If
        Return result
    End Function

    ''' <summary>
    ''' Rescans the folder and adds one candidate per file to FCoverInfoCollection whose cover entry
    ''' allows strCoverName. It reads into a local variable so FLicenseInfo stays untouched. The
    ''' return value is never assigned.
    ''' </summary>
    Private Function Validate_SmartCover_License(ByVal strCoverName As String) As Boolean
        Dim result As Boolean
        Dim strSearchName As String
        Dim aryLicenseInfo() As FileInfo
        Dim DirInfo As DirectoryInfo
        Dim FLicenseInfoCover As SerializeLicenseInfo

        strSearchName = strCoverName.ToUpper    ' Uppercase all characters for comparison
        DirInfo = New DirectoryInfo(LICENSE_DIRECTORY)
        aryLicenseInfo = DirInfo.GetFiles(LICENSE_FILE_EXTENTION)

        Dim serialKey As String

        ' Every license file is checked, including the product's own, because cover entries can
        ' sit in any file.
        For Each fi As System.IO.FileInfo In aryLicenseInfo
            serialKey = fi.Name.Replace(LICENSE_FILE_SUFFIX, String.Empty)
            ' Cleared so a failed read cannot reuse the previous file's data.
            FLicenseInfoCover = Nothing
            ' The three-argument overload writes to FLicenseInfoCover, not FLicenseInfo.
            If Not RetrieveLicenseInfo(serialKey, fi.FullName, FLicenseInfoCover) Then
                DownloadCorruptLicnesefile(serialKey, fi.FullName)
            Else
                With FLicenseInfoCover.AcLicenseInfo
                    ' A file qualifies only when IsActivate is Y and IsVoid is not Y, compared in
                    ' upper case. Both columns are always read.
                    If .Rows(0)("IsActivate").ToString.ToUpper.Equals("Y") And Not .Rows(0)("IsVoid").ToString.ToUpper.Equals("Y") Then

                        ' Find Smart Cover for specific product.
                        For Each drHeader As DataRow In FLicenseInfoCover.AcLicenseInfoModuleH.Rows
                            ' Only the first active SMART COVER header in a file is used; the Exit
                            ' For further down ends the header loop.
                            If drHeader("AcLicenseModuleHID").ToString.ToUpper.Equals("SMART COVER") AndAlso drHeader("Active").ToString().ToUpper.Equals("Y") Then
                                Try
                                    Dim aryLicModuleD() As DataRow
                                    ' Selects detail rows by the mixed-case header name, while the
                                    ' check above compared in upper case.
                                    aryLicModuleD = FLicenseInfoCover.AcLicenseInfoModuleD.Select(String.Format("AcLicenseModuleHID='{0}'", "Smart Cover"))

                                    For Each drCoverModule As DataRow In aryLicModuleD
                                        ' The first allowed detail whose object ID equals the
                                        ' upper-cased cover name gives one candidate, so each file
                                        ' adds at most one.
                                        If (drCoverModule("AcLicenseObjectID").ToString.ToUpper.Equals(strSearchName)) AndAlso (drCoverModule("IsAllow").ToString().Equals("Y")) Then
                                            Dim coverInfo As New SmartLicenseInfo
                                            coverInfo.AcLicenseModuleHID = drHeader("AcLicenseModuleHID").ToString()
                                            coverInfo.ProductSerialKey = .Rows(0)("SerialKey").ToString()
                                            coverInfo.CoverProductSerialKey = .Rows(0)("SerialKey").ToString()
                                            coverInfo.ProductIsActivate = .Rows(0)("IsActivate").ToString.ToUpper.Equals("Y")
                                            coverInfo.CoverIsSubscribe = coverInfo.ProductIsActivate

                                            ' The product this cover applies to. Validate_License
                                            ' compares it with the product's serial key.
                                            coverInfo.CoverSerialKey = .Rows(0)("CoverForSerialKey").ToString()

                                            If Not IsDBNull(.Rows(0)("ActivateDate")) Then
                                                coverInfo.ProductActivationDate = Convert.ToDateTime(.Rows(0)("ActivateDate"))
                                            Else
                                                coverInfo.ProductActivationDate = #01/01/1899#
                                            End If
                                            coverInfo.CoverActivationDate = coverInfo.ProductActivationDate

                                            If Not IsDBNull(.Rows(0)("CoverExpiryDate")) Then
                                                coverInfo.CoverExpiryDate = Convert.ToDateTime(.Rows(0)("CoverExpiryDate"))
                                            Else
                                                coverInfo.CoverExpiryDate = #01/01/1899#
                                            End If

                                            If Not IsDBNull(.Rows(0)("CoverVersion")) Then
                                                coverInfo.CoverYearVersion = Convert.ToInt32(.Rows(0)("CoverVersion"))
                                            Else
                                                coverInfo.CoverYearVersion = 1899
                                            End If

                                            ' Whole days from today to expiry. For example, an
                                            ' expiry 30 days ahead gives 30, and a past expiry
                                            ' gives a negative number.
                                            coverInfo.CoverDaysToExpire = DateDiff(DateInterval.Day, Now.Date, coverInfo.CoverExpiryDate)
                                            FCoverInfoCollection.Add(coverInfo)
                                            ' Stops after the first allowed match in this file.
                                            Exit For
                                        Else
                                            Continue For
                                        End If
                                    Next
                                Catch ex As Exception
                                    MsgBox(ex.ToString)
                                End Try

                                ' Stops scanning headers once the cover header has been handled,
                                ' whether or not a candidate was added.
                                Exit For
                            End If
                        Next
                    End If
                End With
            End If
        Next

        Return result
    End Function

    ''' <summary>
    ''' Decrypts and loads one file into FLicenseInfo. It returns False, leaving FLicenseInfo
    ''' unchanged, when decryption yields nothing or decompression or deserialization throws.
    ''' </summary>
    Private Function RetrieveLicenseInfo(ByVal strSerialKey As String, ByVal strFullFileName As String) As Boolean
        Dim result As Boolean = False
        Dim EncryptedData() As Byte
        Dim RetrieveData As EldeNixFileCrypto = New EldeNixFileCrypto
        Dim decompData As String

        ' This call sits outside the Try, so an exception from it reaches the caller instead of
        ' returning False.
        EncryptedData = RetrieveData.DecryptFile(strFullFileName, strSerialKey)

        Try
            If Not EncryptedData Is Nothing Then
                ' The decrypted bytes are compressed XML text.
                decompData = SmartLib.Decompress(EncryptedData)

                ' FLicenseInfo is replaced only after deserialization succeeds.
                FLicenseInfo = GenericXmlSerializer.DeserializeObject(Of SerializeLicenseInfo)(decompData)
                result = True
            End If

        Catch ex As Exception
            result = False
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Same steps as the other overload, but the result goes into licInfo so the shared
    ''' FLicenseInfo is not overwritten.
    ''' </summary>
    Private Function RetrieveLicenseInfo(ByVal strSerialKey As String, ByVal strFullFileName As String, ByRef licInfo As SerializeLicenseInfo) As Boolean
        Dim result As Boolean = False
        Dim EncryptedData() As Byte
        Dim RetrieveData As EldeNixFileCrypto = New EldeNixFileCrypto
        Dim decompData As String

        EncryptedData = RetrieveData.DecryptFile(strFullFileName, strSerialKey)

        Try
            If Not EncryptedData Is Nothing Then
                decompData = SmartLib.Decompress(EncryptedData)
                ' licInfo is assigned only on success. On failure it keeps whatever the caller
                ' passed in.
                licInfo = GenericXmlSerializer.DeserializeObject(Of SerializeLicenseInfo)(decompData)
                result = True
            End If

        Catch ex As Exception
            result = False
        End Try

        Return result
    End Function


    ''' <summary>
    ''' Public entry that loads a given file into FLicenseInfo for LicenseInfo callers. It decrypts
    ''' the same way as the private overload and does no validation.
    ''' </summary>
    Public Function ReadLicenseFile(ByVal strSerialKey As String, ByVal strFullFileName As String) As Boolean
        Dim result As Boolean = False
        Dim EncryptedData() As Byte
        Dim RetrieveData As EldeNixFileCrypto = New EldeNixFileCrypto
        Dim decData As String

        EncryptedData = RetrieveData.DecryptFile(strFullFileName, strSerialKey)

        Try
            If Not EncryptedData Is Nothing Then
                decData = SmartLib.Decompress(EncryptedData)

                FLicenseInfo = GenericXmlSerializer.DeserializeObject(Of SerializeLicenseInfo)(decData)
                result = True
            End If

        Catch ex As Exception
            result = False
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Runs on a worker thread started by FindLicenseByName. It sends the chosen license's keys and
    ''' company details through the agent.
    ''' </summary>
    Public Sub UpdateActiveUserInfoThreading()
        Dim license As New SmartLicenseAgent
        license.UpdateActiveUserInfo(FSmartLicenseInfo.ProductRegKey, _
                                     FSmartLicenseInfo.ProductRegisteredToCompanyName, _
                                     FSmartLicenseInfo.ProductRegisteredToCompanyROC, _
                                     FSmartLicenseInfo.ProductSerialKey, _
                                     FSmartLicenseInfo.CoverProductSerialKey)

    End Sub

    ''' <summary>
    ''' Tries to fetch a fresh copy of the file from the license server. If that fails, it offers to
    ''' delete the file so later scans skip it.
    ''' </summary>
    Private Sub DownloadCorruptLicnesefile(ByVal strSerialKey As String, ByVal LicenseFileName As String)
        Dim license As New SmartLicenseAgent
        Dim isGetOK As Boolean

        isGetOK = False
        Try
            ' Sets up the shared socket instance with the server address and port before logging
            ' in.
            GalleFen.SmartIMSSocket.Instance().InitSocketInstance(String.Format("{0}:{1}/bin", "http://license.vendor.example", "8000"))
            ' A failed login leaves isGetOK False without trying the download.
            If GalleFen.SmartIMSSocket.Instance().LoginWithEncryptPassword("LICENSE", "<ENCRYPTED_PASSWORD>", "SmartLicense") Then
                If license.RetrieveLicenseFile(strSerialKey) Then
                    isGetOK = True
                Else
                    isGetOK = False
                End If
            End If
        Catch
            isGetOK = False
        End Try

        If isGetOK Then
            ' An exclamation-style box has only an OK button, so the retry runs once the user
            ' dismisses it.
            If MsgBox("Corrupted License File Found - " & strSerialKey & vbCrLf & vbCrLf & "System Auto Repaired the File." & vbCrLf & vbCrLf & "Click OK to Retry", MsgBoxStyle.Exclamation, "Checking License File") = MsgBoxResult.Ok Then
                ' Re-enters FindLicenseByName with the module name from the blank template. The
                ' nested scan resets FSmartLicenseInfo, and the outer loop then carries on with
                ' its own file list.
                FindLicenseByName(FSmartLicenseInfo.ProductName)
            End If
        Else
            ' Answering No keeps the file, so every later scan tries to repair it again.
            If MsgBox("Corrupted License File Found - " & strSerialKey & vbCrLf & vbCrLf & "System Failed to Repair the File" & vbCrLf & vbCrLf & "Click YES to Delete Corrupted License File" & vbCrLf & vbCrLf & "Click NO to Continue.", MsgBoxStyle.YesNo, "Checking License File") = MsgBoxResult.Yes Then
                System.IO.File.Delete(LicenseFileName)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The raw data of the last file successfully read, which may not be the license
    ''' FindLicenseByName chose.
    ''' </summary>
    Public ReadOnly Property LicenseInfo() As SerializeLicenseInfo
        Get
            Return FLicenseInfo
        End Get
    End Property

    ''' <summary>
    ''' The chosen or last-processed license state after FindLicenseByName.
    ''' </summary>
    Public ReadOnly Property SmartLicInfo() As SmartLicenseInfo
        Get
            Return FSmartLicenseInfo
        End Get
    End Property

    ''' <summary>
    ''' When True, FindLicenseByName neither adopts the newest matching license nor starts the
    ''' background update.
    ''' </summary>
    Public Property IsClickDeactivate() As Boolean
        Get
            Return Me.FIsClickDeactivate
        End Get
        Set(ByVal value As Boolean)
            Me.FIsClickDeactivate = value
        End Set
    End Property

End Class
