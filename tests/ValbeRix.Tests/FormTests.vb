Imports Microsoft.VisualBasic.ApplicationServices

''' <summary>
''' The jobs of the main window, each through the handlers that its events reach.
''' </summary>
<TestFixture>
Public Class FormTests
    ''' <summary>
    ''' Holds the window under test so that the TearDown can dispose it even when an assertion fails
    ''' partway through a test.
    ''' </summary>
    Private form As MainForm

    <TearDown>
    Public Sub CloseForm()
        If form IsNot Nothing Then form.Dispose()
    End Sub

    ''' <summary>
    ''' Sets the entry box text, then sends an Enter key-up straight to the private handler, as if
    ''' the user pressed Enter in the box; the handler decides whether the text becomes a row, a
    ''' switch or an error.
    ''' </summary>
    Private Sub TypeNetwork(text As String)
        form.tbAddNet.Text = text
        CallPrivate(form, "tbAddNet_KeyUp", form.tbAddNet, New KeyEventArgs(Keys.Enter))
    End Sub

    ''' <summary>
    ''' Gives the text of each list row in list order, so a whole list can be compared with an
    ''' expected array in one assertion.
    ''' </summary>
    Private Function Rows() As String()
        Return form.lvNetworks.Items.Cast(Of ListViewItem)().Select(Function(item) item.Text).ToArray()
    End Function

    ''' <summary>
    ''' Saves through the form's private SaveSCX into a new temp file and parses the file back, so
    ''' the assertions check what was written rather than what the controls show; nested objects
    ''' come back as dictionaries and arrays as object arrays, which the late-bound indexing in the
    ''' tests relies on.
    ''' </summary>
    Private Function SaveAndRead() As Dictionary(Of String, Object)
        Dim fileName As String = Path.GetTempFileName()
        CallPrivate(form, "SaveSCX", fileName)
        Return New JavaScriptSerializer().DeserializeObject(File.ReadAllText(fileName))
    End Function

    <Test>
    Public Sub StartOpensTheMainWindowWithItsPanelsHidden()
        ' Builds the main window as the program does at start, without running a message loop; the
        ' protected MainForm property has to be read by reflection.
        Dim app As New My.MyApplication()
        CallPrivate(app, "OnCreateMainForm")
        form = GetType(WindowsFormsApplicationBase).GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(app)
        form.Show()
        Assert.AreEqual("ValbeRix", form.lblTitle.Text)
        Assert.IsTrue(form.btnOpen.Visible And form.llAbout.Visible)
        ' Before any profile is opened, only the Open and About controls show; the editing panels
        ' and the Save and Clear links stay hidden.
        Assert.IsFalse(form.pnlMain1.Visible Or form.pnlMain2.Visible Or form.pnlMain3.Visible Or form.llSave.Visible Or form.llClear.Visible)
        Assert.AreEqual({"trash"}, form.ImageList1.Images.Keys)
        Assert.AreEqual({"Off", "On"}, form.ilSwitches.Images.Keys)
        Assert.IsNotNull(form.pnlLogo.BackgroundImage)
    End Sub

    <Test>
    Public Sub EnterAddsANetworkOnceAndKeepsInvalidTextInRed()
        form = LoadedForm(Profile)
        TypeNetwork("192.168.1.0/24")
        Assert.AreEqual("", form.tbAddNet.Text)
        TypeNetwork("10.1.2.3/8")
        Assert.AreEqual({"10.0.0.0/8", "192.168.1.0/24"}, Rows())
        ' The octet 300 is over 255, so the text stays in the box for correction and the row count
        ' stays at 2.
        TypeNetwork("10.0.0.300/8")
        Assert.AreEqual("10.0.0.300/8", form.tbAddNet.Text)
        Assert.AreEqual(Color.Red, form.tbAddNet.ForeColor)
        Assert.AreEqual("Invalid Address", form.Errors.GetError(form.tbAddNet))
        Assert.AreEqual(2, form.lvNetworks.Items.Count)
    End Sub

    <Test>
    Public Sub SpecialNetworksTurnSwitchesOnInsteadOfAddingRows()
        form = LoadedForm(Profile)
        ' Unchecked first, so that the check below shows the typed address switched it on again.
        form.cbHeartbeat.Checked = False
        TypeNetwork("203.0.113.10/32")
        Assert.IsTrue(form.cbHeartbeat.Checked And form.cbHeartbeat.Enabled)
        Assert.IsFalse(form.cbTunnelAll.Checked)
        ' The default route checks Tunnel All, and it also disables both the heartbeat switch and
        ' the list.
        TypeNetwork("0.0.0.0/0")
        Assert.IsTrue(form.cbTunnelAll.Checked And form.cbHeartbeat.Checked)
        Assert.IsFalse(form.cbHeartbeat.Enabled Or form.lvNetworks.Enabled)
        ' Neither special address became a row; only the profile's ordinary network is listed.
        Assert.AreEqual({"10.0.0.0/8"}, Rows())
    End Sub

    <Test>
    Public Sub TrashIconMovesTheRowToTheEntryBoxAndAnEmptyListTunnelsAll()
        form = LoadedForm(Profile)
        Dim row As Rectangle = form.lvNetworks.Items(0).Bounds
        ' A left click at x = 5, two pixels below the top of the first row.
        CallPrivate(form, "lvNetworks_MouseClick", form.lvNetworks, New MouseEventArgs(MouseButtons.Left, 1, 5, row.Top + 2, 0))
        Assert.AreEqual(0, form.lvNetworks.Items.Count)
        Assert.AreEqual("10.0.0.0/8", form.tbAddNet.Text)
        ' An empty list means all traffic goes through the tunnel, so Tunnel All turns on by
        ' itself.
        Assert.IsTrue(form.cbTunnelAll.Checked)
        form.cbTunnelAll.Checked = False
        ' While the list is empty, unchecking does not hold, and the switch keeps image 1, the
        ' "On" image in ilSwitches.
        Assert.IsTrue(form.cbTunnelAll.Checked)
        Assert.AreEqual(1, form.cbTunnelAll.ImageIndex)
    End Sub

    <Test>
    Public Sub SwitchesShowTheirBoxesAndImages()
        form = LoadedForm(Profile)
        ' Image 0 is the "Off" image; with networks listed, Tunnel All is off and the list can be
        ' edited.
        Assert.AreEqual(0, form.cbTunnelAll.ImageIndex)
        Assert.IsTrue(form.lvNetworks.Enabled)
        form.cbAutoConnect.Checked = False
        form.cbDNSSuffix.Checked = False
        Assert.IsFalse(form.tbAutoConnectName.Visible Or form.tbDNSSuffix.Visible)
        Assert.AreEqual(0, form.cbDNSSuffix.ImageIndex)
        form.cbAutoConnect.Checked = True
        form.cbDNSSuffix.Checked = True
        Assert.IsTrue(form.tbAutoConnectName.Visible And form.tbDNSSuffix.Visible)
        Assert.AreEqual(1, form.cbAutoConnect.ImageIndex)
    End Sub

    <Test>
    Public Sub HostAndSuffixAreCheckedAsTyped()
        form = LoadedForm(Profile)
        ' Setting Text is enough to trigger the check, with no need for the box to lose focus; a
        ' valid value clears the error back to "".
        form.tbAutoConnectName.Text = "not a host!"
        Assert.AreEqual("Value must be a valid FQDN hostname or IP address.", form.Errors.GetError(form.tbAutoConnectName))
        form.tbAutoConnectName.Text = "192.168.1.1"
        Assert.AreEqual("", form.Errors.GetError(form.tbAutoConnectName))
        form.tbDNSSuffix.Text = "corp_example"
        Assert.AreEqual("Value must be a valid DNS suffix.", form.Errors.GetError(form.tbDNSSuffix))
        Assert.AreEqual(Color.Red, form.tbDNSSuffix.ForeColor)
        form.tbDNSSuffix.Text = "corp.example.com"
        Assert.AreEqual("", form.Errors.GetError(form.tbDNSSuffix))
    End Sub

    <Test>
    Public Sub PlaceholdersClearOnFocusAndReturnWhenLeftEmpty()
        ' With no profile loaded, each box still holds its placeholder, which the loop saves
        ' before focusing.
        form = ShownForm()
        For Each box As TextBox In {form.tbAutoConnectName, form.tbDNSSuffix}
            Dim placeholder As String = box.Text
            ' One pair of focus handlers serves both boxes and works on whichever box is the
            ' sender.
            CallPrivate(form, "tbAutoConnectName_GotFocus", box, EventArgs.Empty)
            Assert.AreEqual("", box.Text)
            CallPrivate(form, "tbAutoConnectName_LostFocus", box, EventArgs.Empty)
            Assert.AreEqual(placeholder, box.Text)
        Next
        CallPrivate(form, "tbAddNet_GotFocus", form.tbAddNet, EventArgs.Empty)
        Assert.AreEqual("", form.tbAddNet.Text)
        CallPrivate(form, "tbAddNet_LostFocus", form.tbAddNet, EventArgs.Empty)
        Assert.AreEqual("Add New", form.tbAddNet.Text)
    End Sub

    <Test>
    Public Sub HoverExplainsTheControlThenWelcomesAgain()
        form = ShownForm()
        ' The hover text depends on the sender; leaving the control brings back the welcome text.
        CallPrivate(form, "HandleMouseHover", form.tbHostname, EventArgs.Empty)
        StringAssert.StartsWith("This is the hostname or IP address", form.lblHover.Text)
        CallPrivate(form, "HandleMouseLeave", form.tbHostname, EventArgs.Empty)
        StringAssert.StartsWith("Welcome to", form.lblHover.Text)
    End Sub

    <Test>
    Public Sub SaveWritesTheEditedProfile()
        form = LoadedForm(Profile)
        ' The spaces at the ends are trimmed and the inner space becomes an underscore, giving
        ' "Head_Office" for both name and display_name.
        form.tbName.Text = " Head Office "
        Dim saved As Dictionary(Of String, Object) = SaveAndRead()
        Assert.AreEqual("Head_Office", saved("name"))
        Assert.AreEqual("Head_Office", saved("display_name"))
        Assert.AreEqual("corp.example.com", saved("domain_suffix"))
        Assert.AreEqual("intranet.example.com", saved("auto_connect")("name"))
        ' The heartbeat address, which never appeared as a row, is written back into remote_ts
        ' after the listed network.
        Assert.AreEqual({"10.0.0.0/8", "203.0.113.10/32"}, saved("child")("remote_ts"))
    End Sub

    <Test>
    Public Sub SaveWithTunnelAllWritesOnlyTheDefaultRouteAndNoInvalidSuffix()
        form = LoadedForm(Profile)
        form.tbDNSSuffix.Text = "corp_example"
        form.cbAutoConnect.Checked = False
        form.cbTunnelAll.Checked = True
        Dim saved As Dictionary(Of String, Object) = SaveAndRead()
        ' An invalid suffix is saved as an empty string, and turning Auto-Connect off drops the
        ' host name key altogether.
        Assert.AreEqual("", saved("domain_suffix"))
        Assert.IsFalse(saved("auto_connect").ContainsKey("name"))
        ' With Tunnel All on, the default route replaces both the listed network and the heartbeat
        ' address.
        Assert.AreEqual({"0.0.0.0/0"}, saved("child")("remote_ts"))
    End Sub

    <Test>
    Public Sub SaveLinkRefusesAnEmptyHostOrSuffixWhileSwitchedOn()
        form = LoadedForm(Profile)
        Dim clickSave As Action = Sub() CallPrivate(form, "llSave_LinkClicked", form.llSave, Nothing)
        ' The loaded profile is valid, so the click opens exactly one dialog, which the callback
        ' closes.
        Assert.AreEqual(1, DialogsOpenedBy(clickSave, Sub(dialog) dialog.Close()))
        form.tbAutoConnectName.Text = ""
        form.tbDNSSuffix.Text = "Enter a DNS suffix"
        ' With the host empty and the suffix box holding prompt text, no dialog opens; the refusal
        ' shows as error texts on the two boxes instead.
        Assert.AreEqual(0, DialogsOpenedBy(clickSave, Sub(dialog) dialog.Close()))
        Assert.AreEqual("Monitor host must not be empty, when Auto-Connect is enabled.", form.Errors.GetError(form.tbAutoConnectName))
        Assert.AreEqual("Must enter a valid DNS suffix before saving", form.Errors.GetError(form.tbDNSSuffix))
    End Sub

    <Test>
    Public Sub ClearHidesThePanelsAndStartsAnEmptyProfile()
        form = LoadedForm(Profile)
        ' Null event args are passed because the link handlers are invoked here without any.
        CallPrivate(form, "llClear_LinkClicked", form.llClear, Nothing)
        Assert.IsFalse(form.pnlMain1.Visible Or form.pnlMain2.Visible Or form.pnlMain3.Visible Or form.llSave.Visible)
        Assert.AreEqual("", form.tbName.Text)
        StringAssert.StartsWith("No file is currently selected", form.lblStatus.Text)
    End Sub

    <Test>
    Public Sub AboutLinkOpensTheBoxAndOkClosesIt()
        form = ShownForm()
        Dim shown As String = Nothing
        Dim opened As Integer = DialogsOpenedBy(Sub() CallPrivate(form, "llAbout_LinkClicked", form.llAbout, Nothing),
            Sub(dialog)
                ' The modal form found is the About box; clicking OK closes it so that the dialog
                ' call returns and the action finishes.
                Dim about As AboutBox1 = dialog
                shown = about.lblProductName.Text & " " & about.lblVersion.Text
                about.btnOK.PerformClick()
            End Sub)
        Assert.AreEqual(1, opened)
        ' The name and version come from the test-run assembly's information, read when the box
        ' loads.
        Assert.AreEqual("ValbeRix Version 1.0.0.0", shown)
    End Sub

    <Test>
    Public Sub CloseButtonClosesTheWindow()
        form = ShownForm()
        CallPrivate(form, "lblClose_Click", form.lblClose, EventArgs.Empty)
        Assert.IsTrue(form.IsDisposed)
    End Sub
End Class
