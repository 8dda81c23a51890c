Imports System.IO
Imports BELDEMEX

''' <summary>BELDEMEX licence-file jobs. Each test runs in a fresh working folder, where the code's
''' C:\EldeNix\SmartLicense is a literal folder name. The key check refuses here (KeyCheck's DLL can't load).</summary>
Public Class BeldemexTests
    Implements IDisposable
    ''' <summary>
    ''' A new reader per test, since xUnit constructs the class afresh for each test, so what one
    ''' test found can't carry into the next.
    ''' </summary>
    Private ReadOnly reader As New BELDEMEX.SmartLicenseReader
    Private ReadOnly home As String = Directory.GetCurrentDirectory()
    ''' <summary>
    ''' A GUID in "N" format makes the folder unique per run, so leftovers from an aborted run don't
    ''' collide.
    ''' </summary>
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "beldemex-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Where a licence for a serial is expected: "S1" gives Folder\S1_lic.encrypt, which must match
    ''' the name Save builds from LICENSE_FILE_SUFFIX.
    ''' </summary>
    Private ReadOnly licPath As Func(Of String, String) = Function(serial) Path.Combine(Folder, serial & "_lic.encrypt")

    Public Sub New()
        Directory.CreateDirectory(dir)
        ' The working folder is process-wide; moving it here places Folder, "incoming" and the
        ' other relative paths the tests use inside dir.
        Directory.SetCurrentDirectory(dir)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Step out of dir before deleting it, since on Windows the current folder can't be
        ' removed.
        Directory.SetCurrentDirectory(home)
        Directory.Delete(dir, True)
    End Sub

    ''' <summary>Acts once on the first T shown, then closes it; other windows go to inner. The work is posted
    ''' to the form (Mono's timer does not tick again inside its own handler), so the boxes it opens get answered.</summary>
    Private Shared Function Act(Of T As Form)(work As Action(Of T), Optional inner As Func(Of Form, Boolean) = Nothing) As Func(Of Form, Boolean)
        ' Each Func returned keeps its own mine, so every Act call handles at most one window.
        Dim mine As Form = Nothing
        Return Function(f)
                   ' Later ticks see the same form while its posted work runs; returning True
                   ' keeps RunDialogs from cancelling it meanwhile.
                   If f Is mine Then Return True
                   ' Once a window is taken, or for any window of another type, the decision
                   ' passes to inner; with no inner this returns False and RunDialogs answers the
                   ' window itself.
                   If mine IsNot Nothing OrElse Not TypeOf f Is T Then Return inner IsNot Nothing AndAlso inner(f)
                   mine = f
                   f.BeginInvoke(Sub()
                                     work(CType(f, T))
                                     ' Work may already have closed and disposed the form, for
                                     ' instance by clicking a button that ends the dialog.
                                     If Not f.IsDisposed Then f.Close()
                                 End Sub)
                   Return True
               End Function
    End Function

    Private Shared Function Ctl(f As Form, name As String) As Control
        ' Searches nested containers too; a missing name throws on (0), failing the test at that
        ' lookup.
        Return f.Controls.Find(name, True)(0)
    End Function

    Private Shared Sub Click(f As Form, name As String)
        ' Raises the button's Click handlers as if the user pressed it.
        CType(Ctl(f, name), Button).PerformClick()
    End Sub

    ''' <summary>Looks up product, then opens the activation screen and hands it to work.</summary>
    Private Sub OnActivationScreen(product As String, work As Action(Of Form), Optional inner As Func(Of Form, Boolean) = Nothing)
        ' Running inside RunDialogs answers the screen's message boxes, and Act closing the screen
        ' is what lets AgentRegisterLicense return.
        RunDialogs(Sub()
                       reader.FindLicenseByName(product)
                       reader.AgentRegisterLicense()
                   End Sub, Act(Of FormActivation)(work, inner))
    End Sub

#Region "FindLicenseByName"
    <Fact> Public Sub FindLicenseByName_ReadsTheMatchingFile()
        ' SmartPOS with 5 users; the I-Center licence saved next checks that only the named
        ' module's file is read.
        Dim lic = NewLicence("S1", "SmartPOS:5")
        lic.AcLicenseInfo.Rows(0)("BlockFromDate") = #1/2/2030#
        Save(lic)
        Save(NewLicence("S2", "I-Center:9"))
        RunDialogs(Sub() reader.FindLicenseByName("SmartPOS"))

        ' Serial, keys, company and dealer fields come straight from NewLicence's row; its
        ' CountryID "60" is reported as Malaysia.
        Assert.Equal({"S1", "LIC-S1", "Kedai Maju Sdn Bhd", "123456-A", "Malaysia"},
                     {reader.ProductSerialKey, reader.ProductLicenseKey, reader.ProductRegisteredToCompanyName, reader.ProductRegisteredToCompanyROC, reader.ProductCountryName})
        Assert.Equal({"Dealer Co", "Ali", "03-1111", "03-2222", "ali@dealer.example", "www.dealer.example"},
                     {reader.ServiceProviderName, reader.ServiceProviderContactPerson, reader.ServiceProviderTelephone, reader.ServiceProviderFax, reader.ServiceProviderEmail, reader.ServiceProviderWebSite})
        ' NewLicence activates ten days back, so the date read must be Today minus 10.
        Assert.Equal(Today.AddDays(-10), reader.ProductActivationDate)
        Assert.Equal(#1/2/2030#, reader.ProductBlockFromDate)
        ' 5 comes from the "SmartPOS:5" header's NumberOfUser.
        Assert.Equal(5, reader.ProductLicenseUserCount)
        Assert.False(reader.ProductIsActivate)          ' the key check refuses here
    End Sub

    <Fact> Public Sub FindLicenseByName_LaterActivateDateWins()
        ' The newest file is saved first and the oldest in the middle, so neither write order nor
        ' position decides the winner.
        For Each serial In {"NEW", "OLD", "MID"}
            Dim lic = NewLicence(serial, "SmartPOS:1")
            lic.AcLicenseInfo.Rows(0)("ActivateDate") = If(serial = "NEW", Today, If(serial = "OLD", Today.AddYears(-2), Today.AddYears(-1)))
            Save(lic)
        Next
        RunDialogs(Sub() reader.FindLicenseByName("SmartPOS"))
        Assert.Equal("NEW", reader.ProductSerialKey)
    End Sub

    <Fact> Public Sub FindLicenseByName_NewestFileGivesOnlyItsOwnFields()
        ' The folder's scan order is the file system's, so the newer file takes each of the two names in turn.
        For Each newer In {"TPA", "TPB"}
            For Each serial In {"TPA", "TPB"}
                Dim lic = NewLicence(serial, "TouchPOS:2")
                ' CountryID "99" on the newer file yields an empty country name in the assertion
                ' below.
                lic.AcLicenseInfo.Rows(0)("CountryID") = "99"
                ' Only the older file carries a country, a block message and the CCTV module row,
                ' so none of them may show up when fields come from the newest file alone.
                If serial <> newer Then
                    lic.AcLicenseInfo.Rows(0)("ActivateDate") = Today.AddYears(-1)
                    lic.AcLicenseInfo.Rows(0)("CountryID") = "65"
                    lic.AcLicenseInfo.Rows(0)("BlockMessage") = "old note"
                    lic.AcLicenseInfoModuleD.Rows.Add("TouchPOS", "POS-CCTV Integration", "Y")
                End If
                Save(lic)
            Next
            RunDialogs(Sub() reader.FindLicenseByName("TouchPOS"))
            ' & "" turns Nothing into "", so an unset value and an empty one both pass.
            Assert.Equal({newer, "", "", "False"}, {reader.ProductSerialKey, reader.ProductCountryName & "", reader.ProductBlockMessage & "", CStr(reader.POS_CCTV_Integration)})
        Next
        ' No I-Center file exists, so the serial found for TouchPOS must not survive a later
        ' search.
        RunDialogs(Sub() reader.FindLicenseByName("I-Center"))
        Assert.Equal("", reader.ProductSerialKey & "")
    End Sub

    <Fact> Public Sub FindLicenseByName_DynaModAddsTheUsersOfEachEdition()
        ' Both DynaMod editions count toward DynaMod: 3 + 2 gives 5, while SmartPOS's 7 users
        ' belong to another module.
        Save(NewLicence("D1", "DynaMod-STD-Accounting:3", "DynaMod-PRO-Inventory:2", "SmartPOS:7"))
        RunDialogs(Sub() reader.FindLicenseByName("DynaMod"))
        Assert.Equal({3, 2, 5}, {reader.DynaMod_STD_Accounting_UserCount, reader.DynaMod_PRO_Inventory_UserCount, reader.ProductLicenseUserCount})
    End Sub

    <Fact> Public Sub FindLicenseByName_VoidLicenceShowsAsVoid()
        Dim lic = NewLicence("V1", "SmartPOS:1")
        ' A void flag of "Y" makes the screen show the serial with "(Void)" appended.
        lic.AcLicenseInfo.Rows(0)("IsVoid") = "Y"
        Save(lic)
        OnActivationScreen("SmartPOS", Sub(f) Assert.Equal("V1(Void)", Ctl(f, "lblProductSerialKey").Text))
    End Sub

    <Fact> Public Sub FindLicenseByName_UndecryptableFileEndsInRepairPromptAndYesDeletesIt()
        Directory.CreateDirectory(Folder)
        ' 32 zero bytes saved under the serial BAD, which the reader must treat as a corrupted
        ' licence.
        File.WriteAllBytes(licPath("BAD"), New Byte(31) {})
        ' Yes answers the repair prompt; the file must then be gone.
        RunDialogs(Sub() reader.FindLicenseByName("SmartPOS"), boxAnswer:=DialogResult.Yes)
        Assert.Contains(Messages, Function(m) m.Contains("Corrupted License File Found - BAD") AndAlso m.Contains("System Failed to Repair the File"))
        Assert.False(File.Exists(licPath("BAD")))
    End Sub
#End Region

#Region "Activation screen (AgentRegisterLicense)"
    <Fact> Public Sub AgentRegisterLicense_ShowsTheLicenceReadAndItsCloseButtonReturns()
        Save(NewLicence("S1", "SmartPOS:5"))
        Using host As New Form()
            ' A visible owner window is disabled while a modal screen is open; checking it
            ' afterwards shows the screen let go of it.
            host.Show()
            OnActivationScreen("SmartPOS", Sub(f)
                                               Assert.Equal("SmartPOS - Product Activation", Ctl(f, "lblProductActivation").Text)
                                               Assert.Equal({"S1", "No Cover Activation"}, {Ctl(f, "lblProductSerialKey").Text, Ctl(f, "lblCoverSerialKey").Text})
                                               Click(f, "buttonClose")
                                           End Sub)
            Assert.True(host.Enabled)                       ' the caller's window is usable again
        End Using
    End Sub

    <Fact> Public Sub OfflineActivation_BlankFileNameIsRefused()
        ' No file is chosen, so the path box is empty when the button is pressed.
        OnActivationScreen("SmartPOS", Sub(f) Click(f, "buttonManualAct"))
        Assert.Contains("License File cannot be Blank", Messages)
    End Sub

    <Fact> Public Sub OfflineActivation_ExpiredFileIsRefusedAndItsCopyDeleted()
        Dim lic = NewLicence("S1", "SmartPOS:5")
        ' Expired yesterday; the screen must refuse it and remove the copy it made under Folder.
        lic.FileExpiryDate = Today.AddDays(-1)
        ' Saved to "incoming", so any file under Folder can only be the screen's own copy.
        Dim source = Save(lic, "incoming")
        OnActivationScreen("SmartPOS", Sub(f)
                                           Ctl(f, "txtLicenseFile").Text = source
                                           Click(f, "buttonManualAct")
                                       End Sub)
        Assert.Contains("This License File already expired, Activation Process Abort", Messages)
        Assert.False(File.Exists(licPath("S1")))
    End Sub

    <Fact> Public Sub OfflineActivation_ValidFileIsCopiedInThenRefusedByTheKeyCheckAndRemoved()
        Dim source = Save(NewLicence("S1", "SmartPOS:5"), "incoming")
        OnActivationScreen("SmartPOS", Sub(f)
                                           Ctl(f, "txtLicenseFile").Text = source
                                           Click(f, "buttonManualAct")
                                       End Sub)
        ' The key check refuses here, so the copied licence is removed while its source in
        ' "incoming" stays.
        Assert.Contains(Messages, Function(m) m.StartsWith("Invalid License File. License Key does not Match with Registration Key"))
        Assert.False(File.Exists(licPath("S1")))
        Assert.True(File.Exists(source))
    End Sub

    <Fact> Public Sub DeactivateProductButton_PasswordIsRefusedAndNothingIsDeleted()
        Save(NewLicence("S1", "SmartPOS:5"))
        Dim result As DialogResult = DialogResult.None
        Dim passwordForm As Form = Nothing
        OnActivationScreen("SmartPOS", Sub(f)
                                           Ctl(f, "btnDeactivateProduct").Visible = True      ' what Shift+F1 does
                                           Click(f, "btnDeactivateProduct")
                                       End Sub,
                           Act(Of FormPassword)(Sub(p)
                                                    Ctl(p, "txtPassword").Text = "admin"
                                                    Click(p, "btnOK")
                                                    ' Read before Act closes the dialog, so it holds
                                                    ' what btnOK set.
                                                    result = p.DialogResult
                                                    passwordForm = p
                                                End Sub))
        Assert.Equal(DialogResult.Cancel, result)
        Assert.True(passwordForm.IsDisposed)
        Assert.Contains("Invalid Password", Messages)
        Assert.True(File.Exists(licPath("S1")))
    End Sub
#End Region

#Region "Cover activation"
    ''' <summary>A product licence plus a Smart Cover licence for it, waiting in "incoming".</summary>
    Private Function CoverFile() As String
        Save(NewLicence("S1", "SmartPOS:5"))
        Dim cover = NewLicence("C1", "Smart Cover:1")
        cover.AcLicenseInfo.Rows(0)("CoverForSerialKey") = "S1"
        cover.AcLicenseInfo.Rows(0)("CoverExpiryDate") = Today.AddYears(1)
        ' Grants the Cover-SmartPOS object under the Smart Cover header that NewLicence added.
        cover.AcLicenseInfoModuleD.Rows.Add("Smart Cover", "Cover-SmartPOS", "Y")
        Return Save(cover, "incoming")
    End Function

    <Fact> Public Sub CoverOfflineActivation_FailsWhileTheProductIsNotActivatedAndRemovesTheCopy()
        Dim source = CoverFile()
        OnActivationScreen("SmartPOS", Sub(f) Click(f, "btnActivateCover"),
                           Act(Of FormCoverActivation)(Sub(c)
                                                           ' Switches the dialog to the tab holding the offline
                                                           ' controls before filling them, as a user would.
                                                           Dim offline = CType(Ctl(c, "TabPage2"), TabPage)
                                                           CType(offline.Parent, TabControl).SelectedTab = offline
                                                           Ctl(c, "txtLicenseFile").Text = source
                                                           Click(c, "btnOfflineActivation")
                                                       End Sub))
        ' With the product not activated here, the cover is refused and its copied file removed.
        Assert.Contains("Cover Activation Failed, Please Verify the License File with Vendor.", Messages)
        Assert.False(File.Exists(licPath("C1")))
    End Sub

    <Fact> Public Sub OnlineActivation_EndsInTheServerErrorWithoutACrash()
        Dim returned As Boolean
        OnActivationScreen("SmartPOS", Sub(f)
                                           Click(f, "btnOnlineActivation")
                                           ' Checked from the posted work after the click returns,
                                           ' while the screen is still open: it must be shown and
                                           ' usable after the error box.
                                           returned = f.Visible AndAlso f.Enabled
                                       End Sub)
        Assert.Contains(Messages, Function(m) m.StartsWith("Error Connecting to Smart Activation Server."))
        Assert.True(returned)
    End Sub

    <Fact> Public Sub CoverOnlineActivation_EndsInTheServerError()
        CoverFile()
        OnActivationScreen("SmartPOS", Sub(f) Click(f, "btnActivateCover"),
                           Act(Of FormCoverActivation)(Sub(c)
                                                           Ctl(c, "txtCoverSerialKey").Text = "C1"
                                                           Ctl(c, "txtCoverSecurityCode").Text = "1234"
                                                           Click(c, "btnOnlineActivation")
                                                       End Sub))
        ' Either failure is accepted; the second text is matched as the code spells it.
        Assert.Contains(Messages, Function(m) m.StartsWith("Login to Activation Server Failed") OrElse m.StartsWith("Error Connectiong to Smart Activation Server."))
    End Sub
#End Region

#Region "Licence request file (FormRequest)"
    <Fact> Public Sub Request_BlankFieldAsksToFillUp()
        ' Generate is pressed with every field empty.
        RunDialogs(Sub() Call New BELDEMEX.FormRequest().ShowDialog(), Act(Of BELDEMEX.FormRequest)(Sub(f) Click(f, "btnGenFile")))
        Assert.Contains("Please Fill Up All the Compulsory Field.", Messages)
    End Sub

    <Fact> Public Sub Request_WritesTheRequestXml()
        RunDialogs(Sub() Call New BELDEMEX.FormRequest().ShowDialog(),
                   Act(Of BELDEMEX.FormRequest)(Sub(f)
                                                    ' OrderBy puts False before True, so TextBox1 (key
                                                    ' False) comes first and the rest keep their order;
                                                    ' each field gets focus before its text is set.
                                                    For Each box In f.Controls.Find("GroupBox6", True).Concat(f.Controls.Find("GroupBox1", True)).SelectMany(Function(g) g.Controls.Cast(Of Control)()).Where(Function(c) TypeOf c Is TextBox OrElse TypeOf c Is ComboBox).OrderBy(Function(c) c.Name <> "TextBox1")   ' dealer fax first, the other fields after it
                                                        box.Focus()
                                                        ' Other fields get their control name minus the
                                                        ' first three characters, upper-cased: "TextBox1"
                                                        ' gives "tBox1", then "TBOX1", the DealerFax value
                                                        ' asserted below.
                                                        box.Text = If(box.Name = "txtSerialNo", "S1", If(box.Name = "txtCompanyName", "Kedai", box.Name.Substring(3).ToUpper()))
                                                    Next
                                                    Ctl(f, "btnGenFile").Focus()                ' leaving the last field, as a click does
                                                    Click(f, "btnGenFile")
                                                End Sub), DialogResult.No)
        ' The request is named serial-company, here S1-Kedai.xml, under the literal
        ' C:\SmartActivation folder in the working folder.
        Dim row = XDocument.Parse(File.ReadAllText(Path.Combine("C:\SmartActivation", "S1-Kedai.xml"))).Root.Element("LicenseInfo")
        Assert.Equal({"S1", "Kedai", "ROCNO", "ADD1", "DEALERCOMPANY", "TBOX1"}, {"SerialKey", "CompanyName", "CompanyRoc", "Address1", "DealerCompany", "DealerFax"}.Select(Function(n) row.Element(n).Value))
        Assert.NotNull(row.Element("RegKey"))
        Assert.NotNull(row.Element("SignatureID"))
    End Sub
#End Region

#Region "Deactivation and block"
    <Fact> Public Sub AgentDeactivateLicense_DeletesTheProductLicenceFile()
        Save(NewLicence("S1", "SmartPOS:5"))
        Save(NewLicence("S2", "I-Center:5"))
        RunDialogs(Sub()
                       reader.FindLicenseByName("SmartPOS")
                       ' Deactivation acts on the licence FindLicenseByName just found, so the
                       ' I-Center file S2 must stay.
                       reader.AgentDeactivateLicense()
                   End Sub)
        Assert.False(File.Exists(licPath("S1")))
        Assert.True(File.Exists(licPath("S2")))
    End Sub

    <Fact> Public Sub BlockedLicence_OpensTheActivationScreenAfterTenSeconds()
        Dim lic = NewLicence("S1", "SmartPOS:5")
        lic.AcLicenseInfo.Rows(0)("IsBlock") = "Y"
        ' Blocked since yesterday, so the block is already in force at lookup.
        lic.AcLicenseInfo.Rows(0)("BlockFromDate") = Today.AddDays(-1)
        Save(lic)
        Dim shownAfter As TimeSpan
        Dim clock = Stopwatch.StartNew()
        RunDialogs(Sub()
                       reader.FindLicenseByName("SmartPOS")
                       ' Timing starts after the lookup returns, so the delay measured is the one
                       ' before the activation screen appears.
                       clock.Restart()
                       ' Pumps messages so the screen can open on this thread; 20 seconds caps the
                       ' wait if it never does.
                       Do While shownAfter = TimeSpan.Zero AndAlso clock.Elapsed.TotalSeconds < 20
                           Application.DoEvents()
                           Threading.Thread.Sleep(50)
                       Loop
                   End Sub, Act(Of FormActivation)(Sub(f) shownAfter = clock.Elapsed))
        Assert.True(reader.ProductIsBlock)
        ' About ten seconds, with room for timer ticks and a slow machine.
        Assert.InRange(shownAfter.TotalSeconds, 9.5, 15)
    End Sub
#End Region
End Class
