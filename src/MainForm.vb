Imports ValbeRix.NetTools
Imports ValbeRix.NetTools.IP
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions

''' <summary>
''' Editor for the one profile held in SCXFile. LoadSCX copies the file into the controls and
''' SaveSCX copies them back. AddNetwork, RemoveNetwork and the shared switch handler keep the
''' network list and the Tunnel All and Heartbeat switches consistent.
''' </summary>
Public Class MainForm
    Dim SCXFile As SCX.File = New SCX.File
    ''' <summary>
    ''' True only while LoadSCX is filling the controls.
    ''' </summary>
    Dim bLoading As Boolean = False
    ''' <summary>
    ''' AddNetwork compares these with n.ToString() using ordinal Equals, so each must match that
    ''' text exactly or its special handling never runs.
    ''' </summary>
    Const HeartbeatMagicIP As String = "203.0.113.10/32"
    Const TunnelAllIP As String = "0.0.0.0/0"


    ''' <summary>
    ''' Releasing the mouse capture and sending WM_NCLBUTTONDOWN with HT_CAPTION makes Windows treat
    ''' the press as one on the title bar, so dragging the panel or the title moves the window.
    ''' </summary>
    Private Sub HandleMouseDown(sender As Object, e As MouseEventArgs) Handles pnlTitle.MouseDown, lblTitle.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ReleaseCapture()
            SendMessage(Handle, WM_NCLBUTTONDOWN, HT_CAPTION, 0)
        End If
    End Sub

    Private Sub lblClose_Click(sender As Object, e As EventArgs) Handles lblClose.Click
        ' Force close
        Me.Close()
    End Sub

    Private Sub lblMin_Click(sender As Object, e As EventArgs) Handles lblMin.Click
        'Minimize
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub lblClose_MouseEnter(sender As Object, e As EventArgs) Handles lblClose.MouseEnter, lblMin.MouseEnter
        ' Change the colors of the text so it's visible on hover
        sender.forecolor = Color.White
    End Sub

    Private Sub lblMin_MouseLeave(sender As Object, e As EventArgs) Handles lblMin.MouseLeave
        ' Change back to how it was
        sender.forecolor = Color.Silver
    End Sub

    Public Declare Function SendMessage Lib "user32.dll" (ByVal hWnd As System.IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Public Declare Function ReleaseCapture Lib "user32.dll" Alias "ReleaseCapture" () As Boolean
    ''' <summary>
    ''' These are the Win32 values for a non-client left-button press and the caption hit-test area.
    ''' </summary>
    Public Const WM_NCLBUTTONDOWN As Integer = &HA1
    Public Const HT_CAPTION As Integer = &H2


    Private Sub tbAddNet_TextChanged(sender As Object, e As EventArgs) Handles tbAddNet.TextChanged
        If tbAddNet.Text.Length = 0 Or tbAddNet.Text.Equals("Add New") Then
            If tbAddNet.Focused Then
                tbAddNet.ForeColor = Color.FromArgb(25, 135, 212)
            Else
                tbAddNet.ForeColor = Color.Silver
            End If
            ' Clear removes every error icon on this provider, including ones set for the other
            ' text boxes.
            Errors.Clear()
        Else
            Try
                ' Constructing the network is the check, and its exception message becomes the
                ' error text.
                Dim n As NetTools.IP.Network = New NetTools.IP.Network(tbAddNet.Text)
                tbAddNet.ForeColor = Color.FromArgb(25, 135, 212)
                Errors.Clear()
            Catch ex As Exception
                tbAddNet.ForeColor = Color.Red
                Errors.SetError(sender, ex.Message)
            End Try
        End If
    End Sub

    Private Sub tbAddNet_KeyUp(sender As Object, e As KeyEventArgs) Handles tbAddNet.KeyUp
        If e.KeyCode = Keys.Enter Then
            Try
                ' An entry that fails to parse stays in the box unchanged; the red mark set by
                ' TextChanged is the only feedback.
                Dim n As NetTools.IP.Network = New NetTools.IP.Network(tbAddNet.Text)
                AddNetwork(n)
                tbAddNet.Text = ""
                e.SuppressKeyPress = True
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Disabled while Tunnel All is on; the list keeps its rows but is greyed out.
    ''' </summary>
    Private Sub EnableDisableNetworkList(enabled As Boolean)
        Me.lvNetworks.Enabled = enabled
        If enabled Then
            Me.lblDisabledMessage.Hide()
            lvNetworks.ForeColor = Color.FromArgb(25, 135, 212)
        Else
            Me.lblDisabledMessage.Show()
            lvNetworks.ForeColor = Color.Silver
        End If
    End Sub

    ''' <summary>
    ''' Sorts each network by its text. The tunnel-all network never enters the list: it switches
    ''' Tunnel All on and locks the Heartbeat switch on. The heartbeat network never enters the list
    ''' either: it only turns the Heartbeat switch on, and SaveSCX appends it back. Any other
    ''' network is added once, matched case-insensitively, and turns Tunnel All off.
    ''' </summary>
    Private Sub AddNetwork(n As Network)
        ' Adds a new network to the list. 
        ' Note:
        'If the network is 0.0.0.0/0, we need to disable the network list, and diseable 
        'the ability to remove the heartbeat network in the Heartbeat checkbox

        If n.ToString().Equals(TunnelAllIP) Then
            cbTunnelAll.Checked = True
            cbHeartbeat.Checked = True
            cbHeartbeat.Enabled = False
            EnableDisableNetworkList(False)
        ElseIf n.ToString().Equals(HeartbeatMagicIP) Then
            cbHeartbeat.Checked = True
        Else
            If Not HasNetwork(n.ToString()) Then
                lvNetworks.Items.Add(n.ToString, 0)
            End If
            ' This must come after the row is added. Unchecking Tunnel All runs the shared switch
            ' handler, and that handler checks it straight back on while the list is empty.
            cbTunnelAll.Checked = False
            cbHeartbeat.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' A network that is not in the list is ignored. Emptying the list turns Tunnel All back on, as
    ''' the switch handler would anyway.
    ''' </summary>
    Private Sub RemoveNetwork(n As Network)
        ' Could do an else + exception, but I'd rather just prevent accidental
        ' attempts. 
        Dim lvItem As ListViewItem = FindNetwork(n.ToString)
        If lvItem IsNot Nothing Then
            lvNetworks.Items.Remove(lvItem)
        End If
        ' if we just removed the last item, enable Tunnel All
        If lvNetworks.Items.Count = 0 Then
            cbTunnelAll.Checked = True
        End If
    End Sub

    Private Sub tbAddNet_GotFocus(sender As Object, e As EventArgs) Handles tbAddNet.GotFocus
        ' Clear field if we're empty
        If tbAddNet.Text = "Add New" Then
            tbAddNet.Text = ""
        End If
        ' If we're blank (not filled in after alearing), show a tooltip explaining it
        If tbAddNet.Text = "" Then
            ttHelp.SetToolTip(tbAddNet, "Enter a network definition in CIDR format. e.g.: 192.168.1.0/24")
            ttHelp.Active = True
        End If
        ' Set label color to blue
        tbAddNet.ForeColor = Color.FromArgb(25, 135, 212)
    End Sub

    Private Sub tbAddNet_LostFocus(sender As Object, e As EventArgs) Handles tbAddNet.LostFocus
        If tbAddNet.Text = "" Then
            tbAddNet.Text = "Add New"
        End If
        tbAddNet.ForeColor = Color.Silver
    End Sub


    Private Sub lvNetworks_MouseClick(sender As Object, e As MouseEventArgs) Handles lvNetworks.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim selectedItem As ListViewHitTestInfo = lvNetworks.HitTest(e.Location)
            If Not selectedItem.Item Is Nothing Then
                ' Only clicks at X 16 or less count as hits on the row's image.
                ' lvNetworks_MouseMove uses the same limit for the hand cursor, so change both
                ' together.
                If e.X <= 16 Then
                    ' The removed network is put in the entry box and selected, so it can be
                    ' edited and re-added with Enter.
                    tbAddNet.Text = selectedItem.Item.Text
                    RemoveNetwork(New Network(selectedItem.Item.Text))
                    If lvNetworks.Items.Count = 0 Then
                        cbTunnelAll.Checked = True
                    End If
                    tbAddNet.Focus()
                    tbAddNet.SelectAll()
                End If
            End If
        End If
    End Sub

    Private Sub lvNetworks_MouseMove(sender As Object, e As MouseEventArgs) Handles lvNetworks.MouseMove
        If Not (lvNetworks.HitTest(e.Location).Item Is Nothing) Then
            If e.X <= 16 Then
                lvNetworks.Cursor = Cursors.Hand
            Else
                lvNetworks.Cursor = Cursors.Default
            End If
        Else
            lvNetworks.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Returns the first row whose text equals n, ignoring case under the current culture, or
    ''' Nothing.
    ''' </summary>
    Private Function FindNetwork(n As String) As ListViewItem
        For Each item As ListViewItem In Me.lvNetworks.Items
            ' If we have a match, just return it
            If item.Text.Equals(n, StringComparison.CurrentCultureIgnoreCase) Then
                Return item
            End If
        Next
        ' Fell through, no hit.
        Return Nothing
    End Function
    ''' <summary>
    ''' Duplicates are judged on the text that callers pass from n.ToString(), not on the network
    ''' itself.
    ''' </summary>
    Private Function HasNetwork(n As String) As Boolean
        ' Sanitize data entry, but filtering the string comparison, we don't 
        ' have to verify it's a good network, but just compare it to 
        ' what we have.
        If FindNetwork(n) IsNot Nothing Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Copies SCXFile into the controls. Any exception stops the copy part-way and returns False,
    ''' and controls already set keep their new values. Setting Text here also fires the TextChanged
    ''' validators.
    ''' </summary>
    Private Function LoadSCX() As Boolean
        bLoading = True
        Try
            Me.tbName.Text = SCXFile.name
            tbHostname.Text = SCXFile.gateway
            If Not SCXFile.auto_connect.name Is Nothing Then
                tbAutoConnectName.Text = SCXFile.auto_connect.name
            Else
                ' Placeholder texts are matched by exact string in the focus, text-changed and
                ' save handlers, so change every copy together.
                tbAutoConnectName.Text = "Enter a host / DNS suffix"
            End If
            cbAllowSave.Checked = SCXFile.local_auth.xauth.can_save
            cbOTP.Checked = SCXFile.local_auth.otp
            cbLogonScript.Checked = SCXFile.run_logon_script
            ' A failure here keeps the switch's current state instead of ending the whole load.
            Try
                cbAutoConnect.Checked = SCXFile.auto_connect.enabled
            Catch ex As Exception
                ' if anything goes wrong, just leave it off
            End Try
            Dim Secret As String = SCXFile.local_auth.psk.secret
            tbDNSSuffix.Text = SCXFile.domain_suffix
            ' The file has no field of its own for this switch; it is on exactly when the suffix
            ' text is not empty.
            cbDNSSuffix.Checked = tbDNSSuffix.Text.Length > 0

            ' Clear the current list of networks
            lvNetworks.Items.Clear()
            ' The Heartbeat switch is reset to off and unlocked first, because AddNetwork only
            ' ever turns it on when it meets the heartbeat or tunnel-all entry. Without the reset,
            ' the previous profile's state would carry over. An empty remote_ts means tunnel all
            ' and adds a literal tunnel-all row instead.
            If SCXFile.child.remote_ts.Count > 0 Then
                ' We have remote_ts set to something specific.
                ' Need to turn off the heartbeat checkbox until we know whether 
                ' we have to force it on
                cbHeartbeat.Checked = False
                cbHeartbeat.Enabled = True

                ' Iterate through the array
                For Each Network As String In SCXFile.child.remote_ts
                    'Create a Network object from the item in the array
                    Dim n As Network = New NetTools.IP.Network(Network)
                    ' Add it to the listview
                    AddNetwork(n)
                Next
            Else
                ' When we have no networks listed, set it to 0.0.0.0/0
                lvNetworks.Items.Add(New ListViewItem(TunnelAllIP, 0))
                ' Tunnel All enables the heartbeat
                cbHeartbeat.Checked = True
                cbHeartbeat.Enabled = False
            End If
            tbAddNet.Text = "Add New"
        Catch ex As Exception
            bLoading = False
            Return False
        End Try
        bLoading = False
        Return True
    End Function

    ''' <summary>
    ''' Copies the controls into SCXFile and writes it out. Spaces in the name become underscores: "
    ''' Head Office " is saved as "Head_Office", and display_name gets the same value. Entries that
    ''' fail their checks are saved empty or left unchanged rather than stopping the save.
    ''' </summary>
    Private Sub SaveSCX(Filename As String)
        ' Do some sanity checks:
        ' if SCXFile is nothing, Create a new one
        If SCXFile Is Nothing Then
            ' SCXFile is Nothing only after an open or a drop whose conversion returned Nothing.
            SCXFile = New SCX.File
            SCXFile.type = "xg"
        End If
        ' Save form items into the file

        ' tbName holds the display name, 
        'but needs to be spaces replaced with underscores when saving
        SCXFile.name = tbName.Text.Trim.Replace(" ", "_")
        ' shows up the same as name, with spaces, so use name
        SCXFile.display_name = SCXFile.name

        ' DNS Suffix
        If cbDNSSuffix.Checked And Not tbDNSSuffix.Text.Equals("Enter a DNS suffix") Then
            ' Just put in a sanity check here, so we don't set this to something really dumb
            If Regex.IsMatch(tbDNSSuffix.Text, "^([a-zA-Z0-9]([a-zA-Z0-9\-]{0,61}[a-zA-Z0-9])?\.)+[a-zA-Z]+$") Then
                SCXFile.domain_suffix = tbDNSSuffix.Text
            Else
                SCXFile.domain_suffix = ""
            End If
        Else
            SCXFile.domain_suffix = ""
        End If

        SCXFile.run_logon_script = cbLogonScript.Checked
        ' Hostname / gateway
        SCXFile.gateway = tbHostname.Text.Trim

        ' CanSave, OTP
        If SCXFile.local_auth.xauth Is Nothing Then
            ' local_auth.xauth can be Nothing here, so one is created before can_save is written.
            SCXFile.local_auth.xauth = New SCX.Xauth
        End If
        SCXFile.local_auth.xauth.can_save = cbAllowSave.Checked
        SCXFile.local_auth.otp = cbOTP.Checked

        ' autoconnect
        SCXFile.auto_connect.enabled = cbAutoConnect.Checked
        ' This uses the same host pattern as the DNS suffix, and anything that fails it is tried
        ' as an IP address. If both fail, auto_connect.name keeps the value it already had.
        If cbAutoConnect.Checked And Not tbAutoConnectName.Text.Equals("Enter a host / DNS suffix") Then
            ' AutoConnect is set - make sure our entry is valid
            ' Just put in a sanity check here, so we don't set this to something really dumb
            If Regex.IsMatch(tbAutoConnectName.Text, "^([a-zA-Z0-9]([a-zA-Z0-9\-]{0,61}[a-zA-Z0-9])?\.)+[a-zA-Z]+$") Then
                SCXFile.auto_connect.name = tbAutoConnectName.Text
            Else
                ' Put this in a try/catch just in case it fails
                Try
                    Dim IP As New IPAddress(tbAutoConnectName.Text)
                    ' Stored in the form the parsed address prints, not as typed.
                    SCXFile.auto_connect.name = IP.Address.ToString
                Catch ex As Exception

                End Try
            End If
        Else
            SCXFile.auto_connect.name = Nothing
        End If


        ' Add items to the SCX file
        If lvNetworks.Items.Count = 0 Then
            ' An empty list gets a tunnel-all row in the list view itself, so this changes the
            ' visible list as well as the saved data.
            lvNetworks.Items.Add(TunnelAllIP, 0)
        End If

        ' networks(-1) is an empty array. Each ReDim Preserve networks(networks.Count) grows it by
        ' one, so the new last slot is GetUpperBound(0); with two items the bounds are 0 to 1.
        Dim networks(-1) As String
        If cbTunnelAll.Checked Then
            ' With Tunnel All on, remote_ts holds only this entry; neither the list rows nor the
            ' heartbeat network are written.
            networks = {TunnelAllIP}
        Else
            For Each item As ListViewItem In lvNetworks.Items
                ReDim Preserve networks(networks.Count)
                networks(networks.GetUpperBound(0)) = item.Text
            Next

            ' Add the heartbeat IP if it's not already in there, and 
            ' Tunnel All is disabled
            If (cbHeartbeat.Checked) And (Not HasNetwork(TunnelAllIP)) AndAlso Not HasNetwork(HeartbeatMagicIP) Then
                ' AddNetwork never puts the heartbeat network in the list, so when the Heartbeat
                ' switch is on it is appended here as the last entry.
                ReDim Preserve networks(networks.Count)
                networks(networks.GetUpperBound(0)) = HeartbeatMagicIP
            End If
        End If
        ' remote_ts is replaced as a whole, so entries the list no longer has are dropped.
        SCXFile.child.remote_ts = networks

        ' Save the file
        SCXFile.Save(Filename)
    End Sub

    ''' <summary>
    ''' The suggested file name is the trimmed name with its spaces kept, unlike SCXFile.name.
    ''' </summary>
    Private Sub DialogSaveSCX()
        Dim oSaveDialog As SaveFileDialog = New SaveFileDialog
        oSaveDialog.DefaultExt = "scx"
        oSaveDialog.Filter = "Evtenia Connect (*.scx)|*.scx"
        oSaveDialog.FileName = tbName.Text.Trim
        If oSaveDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            SaveSCX(oSaveDialog.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Only empty or placeholder values block the save here. Text in the wrong format passes and is
    ''' dealt with in SaveSCX.
    ''' </summary>
    Private Sub llSave_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llSave.LinkClicked
        Dim failedsave As Boolean = False
        ' if failedsave is true, we should NOT save, and we should notify the user
        If cbAutoConnect.Checked AndAlso (tbAutoConnectName.Text.Equals("Enter a host / DNS suffix") Or tbAutoConnectName.Text.Length = 0) Then
            Errors.SetError(tbAutoConnectName, "Monitor host must not be empty, when Auto-Connect is enabled.")
            failedsave = True
        End If
        If cbDNSSuffix.Checked AndAlso (tbDNSSuffix.Text.Equals("Enter a DNS suffix") Or tbDNSSuffix.Text.Length = 0) Then
            Errors.SetError(tbDNSSuffix, "Must enter a valid DNS suffix before saving")
            failedsave = True
        End If
        If failedsave = False Then
            DialogSaveSCX()
        End If
    End Sub

    Private Sub btnOpen_Click(sender As Object, e As EventArgs) Handles btnOpen.Click
        Dim oOpenDialog As OpenFileDialog = New OpenFileDialog
        oOpenDialog.Filter = "Evtenia Connect File|*.tgb;*.ini;*.scx"
        oOpenDialog.InitialDirectory = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "Downloads")
        If oOpenDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The result replaces SCXFile before the check. A failed conversion therefore leaves
            ' SCXFile as Nothing while the previous profile stays on screen, and SaveSCX builds a
            ' new file in that case.
            SCXFile = SCX.File.ConvertToSCX(oOpenDialog.FileName)
            If Not SCXFile Is Nothing Then
                Me.lblStatus.Text = String.Format("Opened {0}", oOpenDialog.FileName)
                ' Loading before SetLoadView means the panels appear already filled. A profile that
                ' LoadSCX could copy only in part is not shown, so it cannot be saved half-loaded.
                If LoadSCX() Then
                    SetLoadView(True)
                Else
                    SetLoadView(False)
                    Me.lblStatus.Text = String.Format("Cannot open {0}", oOpenDialog.FileName)
                End If
            End If
        End If
    End Sub

    Private Sub SetLoadView(ConfigLoaded As Boolean)
        Me.pnlMain1.Visible = ConfigLoaded
        Me.pnlMain2.Visible = ConfigLoaded
        Me.pnlMain3.Visible = ConfigLoaded
        Me.llSave.Visible = ConfigLoaded
        Me.llClear.Visible = ConfigLoaded
        Me.lblSeparator1.Visible = ConfigLoaded
        Me.lblSeparator2.Visible = ConfigLoaded
    End Sub

    ''' <summary>
    ''' Hides the panels first, then loads a new empty SCX.File so the controls hold its defaults.
    ''' </summary>
    Private Sub llClear_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llClear.LinkClicked
        SetLoadView(False)
        SCXFile = New SCX.File
        LoadSCX()
        Me.lblStatus.Text = "No file is currently selected. Click the Open button to select a Evtenia Connect configuration file"
    End Sub

    ''' <summary>
    ''' One handler serves every switch. Tunnel All cannot be unchecked while the list is empty:
    ''' setting Checked back to True re-enters this handler, and both runs leave the list disabled.
    ''' The image index then follows the state: 1 is the "On" picture of ilSwitches and 0 is "Off".
    ''' </summary>
    Private Sub HandleCheckedChanged(sender As Object, e As EventArgs) Handles cbOTP.CheckedChanged, cbDNSSuffix.CheckedChanged, cbTunnelAll.CheckedChanged, cbAutoConnect.CheckedChanged, cbHeartbeat.CheckedChanged, cbAllowSave.CheckedChanged, cbLogonScript.CheckedChanged
        Dim cb As CheckBox = CType(sender, CheckBox)
        If cb.Name.Equals(cbAutoConnect.Name) Then
            tbAutoConnectName.Visible = cb.Checked
        End If
        If cb.Name.Equals(cbTunnelAll.Name) Then
            If (lvNetworks.Items.Count = 0) AndAlso (cb.Checked = False) Then
                cb.Checked = True
            End If
            EnableDisableNetworkList(Not cb.Checked)
        End If

        If cb.Name.Equals(cbDNSSuffix.Name) Then
            tbDNSSuffix.Visible = cb.Checked
        End If

        If cb.Checked Then
            cb.ImageIndex = 1
        Else
            cb.ImageIndex = 0
        End If
    End Sub

    Private Sub llAbout_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llAbout.LinkClicked
        Dim AboutBox As New AboutBox1
        AboutBox.ShowDialog()
    End Sub

    Private Sub tbAutoConnectName_TextChanged(sender As Object, e As EventArgs) Handles tbAutoConnectName.TextChanged
        ' If we're blank, or filled with default value, don't mark in error
        If tbAutoConnectName.Text.Length = 0 Or tbAutoConnectName.Text.Equals("Enter a host / DNS suffix") Then
            If tbAutoConnectName.Focused Then
                tbAutoConnectName.ForeColor = Color.FromArgb(25, 135, 212)
            Else
                tbAutoConnectName.ForeColor = Color.Silver
            End If
            Errors.Clear()
        Else
            Try
                ' Check if this is a hostname/DNS suffix
                If Regex.IsMatch(tbAutoConnectName.Text, "^([a-zA-Z0-9]([a-zA-Z0-9\-]{0,61}[a-zA-Z0-9])?\.)+[a-zA-Z]+$") Then
                    tbAutoConnectName.ForeColor = Color.FromArgb(25, 135, 212)
                    Errors.Clear()
                Else
                    ' This may be an IP address, make sure we can add to SCXFile object
                    Try
                        Dim IP As New IPAddress(tbAutoConnectName.Text)
                        ' This writes into SCXFile while the user is still typing, before any
                        ' save.
                        SCXFile.auto_connect.name = IP.Address.ToString
                        tbAutoConnectName.ForeColor = Color.FromArgb(25, 135, 212)
                        Errors.Clear()
                    Catch ex As Exception
                        ' This isn't an IP address, we can't parse it, so show an error
                        tbAutoConnectName.ForeColor = Color.Red
                        Errors.SetError(sender, "Value must be a valid FQDN hostname or IP address.")
                    End Try
                End If
            Catch ex As Exception
                tbAutoConnectName.ForeColor = Color.Red
                Errors.SetError(sender, ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Shared by both boxes and dispatched by control Name. The placeholder is cleared on entry and
    ''' put back by the LostFocus handler when the box is left empty.
    ''' </summary>
    Private Sub tbAutoConnectName_GotFocus(sender As Object, e As EventArgs) Handles tbAutoConnectName.GotFocus, tbDNSSuffix.GotFocus
        Dim SenderTextBox As TextBox = CType(sender, TextBox)
        Select Case SenderTextBox.Name
            Case tbAutoConnectName.Name
                ' Clear Field if we are default value
                If SenderTextBox.Text = "Enter a host / DNS suffix" Then
                    SenderTextBox.Text = ""
                End If
                ' If we're blank, show a tooltip explaining it, otherwise select all text
                If SenderTextBox.Text = "" Then
                    ttHelp.SetToolTip(SenderTextBox, "Enter a DNS hostname that can only be resolved inside your corporate networks, the DNS suffix clients teceive when connecting locally, or an IP address that can only be reached when local")
                    ttHelp.Active = True
                Else
                    SenderTextBox.SelectAll()
                End If
            Case tbDNSSuffix.Name
                ' Clear Field if we are default value
                If SenderTextBox.Text = "Enter a DNS suffix" Then
                    SenderTextBox.Text = ""
                End If
                ' If we're blank, show a tooltip explaining it, otherwise select all text
                If SenderTextBox.Text = "" Then
                    ttHelp.SetToolTip(SenderTextBox, "Enter a DNS suffix for clients to use when connecting remotely")
                    ttHelp.Active = True
                Else
                    SenderTextBox.SelectAll()
                End If
        End Select
        ' Make label blue
        SenderTextBox.ForeColor = Color.FromArgb(25, 135, 212)
    End Sub

    Private Sub tbAutoConnectName_LostFocus(sender As Object, e As EventArgs) Handles tbAutoConnectName.LostFocus, tbDNSSuffix.LostFocus
        Dim SenderTextBox As System.Windows.Forms.TextBox = CType(sender, TextBox)
        Select Case SenderTextBox.Name
            Case tbAutoConnectName.Name
                ' Empty Field - set back to default value, show gray
                If SenderTextBox.Text = "" Then
                    SenderTextBox.Text = "Enter a host / DNS suffix"
                End If
                SenderTextBox.ForeColor = Color.Silver
            Case tbDNSSuffix.Name
                ' Empty Field - set back to default value, show gray
                If SenderTextBox.Text = "" Then
                    SenderTextBox.Text = "Enter a DNS suffix"
                End If
                SenderTextBox.ForeColor = Color.Silver
        End Select

    End Sub

    ''' <summary>
    ''' Click is raised after CheckedChanged. If Checked is still True with an empty list, the
    ''' switch handler has just refused to turn Tunnel All off.
    ''' </summary>
    Private Sub cbTunnelAll_Click(sender As Object, e As EventArgs) Handles cbTunnelAll.Click
        ' Special case: if the user clicked on a disabled tunnel all with
        ' no networks, give a hint about networks
        If cbTunnelAll.Checked = True And lvNetworks.Items.Count = 0 Then
            ttHelp.Show("Add items to the networks list, to disable Tunnel All", cbTunnelAll, 5000)
        End If
    End Sub

    Private Sub lblTitle_Click(sender As Object, e As EventArgs) Handles lblTitle.Click

    End Sub

    Private Sub cbDNSSuffix_CheckedChanged(sender As Object, e As EventArgs) Handles cbDNSSuffix.CheckedChanged

    End Sub

    Private Sub tbDNSSuffix_TextChanged(sender As Object, e As EventArgs) Handles tbDNSSuffix.TextChanged
        ' If we're blank, or filled with default value, don't mark in error
        If tbDNSSuffix.Text.Length = 0 Or tbDNSSuffix.Text.Equals("Enter a DNS suffix") Then
            If tbDNSSuffix.Focused Then
                tbDNSSuffix.ForeColor = Color.FromArgb(25, 135, 212)
            Else
                tbDNSSuffix.ForeColor = Color.Silver
            End If
            Errors.Clear()
        Else
            Try
                ' Check if this is a hostname/DNS suffix
                If Regex.IsMatch(tbDNSSuffix.Text, "^([a-zA-Z0-9]([a-zA-Z0-9\-]{0,61}[a-zA-Z0-9])?\.)+[a-zA-Z]+$") Then

                    tbDNSSuffix.ForeColor = Color.FromArgb(25, 135, 212)
                    Errors.Clear()
                Else
                    tbDNSSuffix.ForeColor = Color.Red
                    Errors.SetError(sender, "Value must be a valid DNS suffix.")
                End If
            Catch ex As Exception
                tbDNSSuffix.ForeColor = Color.Red
                Errors.SetError(sender, ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Every control listed here needs a Case; one without shows its own Name as the hover text.
    ''' </summary>
    Private Sub HandleMouseHover(sender As Object, e As EventArgs) Handles cbTunnelAll.MouseHover, cbOTP.MouseHover, cbAutoConnect.MouseHover, cbAllowSave.MouseHover, cbHeartbeat.MouseHover, cbLogonScript.MouseHover, lvNetworks.MouseHover, tbAddNet.MouseHover, tbAutoConnectName.MouseHover, tbDNSSuffix.MouseHover, tbHostname.MouseHover, tbName.MouseHover, cbDNSSuffix.MouseHover
        Select Case CType(sender, Control).Name
            Case tbName.Name
                lblHover.Text = "This is the name that will appear in Evtenia Connect when the policy is imported. Enter a name"
            Case tbHostname.Name
                lblHover.Text = "This is the hostname or IP address that the client will attempt to connect to. " & vbNewLine & vbNewLine & "Make sure this address is correct and can be reached by clients outside your network"
            Case cbHeartbeat.Name
                lblHover.Text = "This option will make sure that Evtenia Security Heartbeat connections can be established over the VPN tunnel." & vbNewLine & vbNewLine & "This option cannot be disabled if Tunnel All is enabled."
            Case cbAllowSave.Name
                lblHover.Text = "This option allows users to optionally save their credentials, and avoid being prompted to enter them on every connection attempt." & vbNewLine & vbNewLine & "This option is strongly recommended if Auto-Connect Tunnel is enabled"
            Case cbOTP.Name
                lblHover.Text = "This option will prompt users for an MFA token separately, then append the token to the password automatically, when logging in. " & vbNewLine & vbNewLine & "If Allow Password Saving is enabled, this option allows users to enter an MFA token value when connecting, if required"
            Case cbAutoConnect.Name
                lblHover.Text = "This will cause Evtenia Connect to attempt to connect automatically, after users have logged into the OS. " & vbNewLine & "In the Enter a host / DNS suffix field, enter a value that Evtenia Connect can use to tell whether the endpoint is roaming or not. "
            Case tbAutoConnectName.Name
                lblHover.Text = "This value will be used by Evtenia Connect, to determine whether the endpoint is local, or roaming. " & vbNewLine & "The value can be either an expected DNS suffix that will be issued by local DHCP, a DNS name only resolvable locally, or an IP that responds internally to ICMP pings."
            Case cbDNSSuffix.Name
                lblHover.Text = "If enabled, the specified DNS suffix will be issued to clients when they connect."
            Case tbDNSSuffix.Name
                lblHover.Text = "The specified DNS suffix will be issued to clients when they connect." & vbNewLine & vbNewLine & "This option is required, when Set client DNS suffix is enabled."
            Case cbTunnelAll.Name
                lblHover.Text = "When enabled, all client traffic will be routed over the VPN tunnel, rather than directly out a local gateway"
            Case lvNetworks.Name
                lblHover.Text = "If Tunnel All is disabled, then networks listed here, will be the only networks that the endpoint will attempt to reach over the VPN tunnel, when it is established. All other connections will use the client's local gateway."
            Case tbAddNet.Name
                lblHover.Text = "Enter networks here, in the format of 192.168.1.0/24, then hit enter, to add them to the list above. duplicate networks will not be added"
            Case cbLogonScript.Name
                lblHover.Text = "After the client successfully connects a tunnel, the client will attempt to run the users domain logon scripts"
            Case Else
                ' Special Case: shouldn't ever show up: debug help, if no hover text is found, show the .Name
                lblHover.Text = CType(sender, Control).Name
        End Select

    End Sub

    Private Sub HandleMouseLeave(sender As Object, e As EventArgs) Handles cbTunnelAll.MouseLeave, cbOTP.MouseLeave, cbAutoConnect.MouseLeave, cbAllowSave.MouseLeave, cbHeartbeat.MouseLeave, cbLogonScript.MouseLeave, lvNetworks.MouseLeave, tbAddNet.MouseLeave, tbAutoConnectName.MouseLeave, tbDNSSuffix.MouseLeave, tbHostname.MouseLeave, tbName.MouseLeave, cbDNSSuffix.MouseLeave
        lblHover.Text = "Welcome to Evtenia Connect!" & vbNewLine & vbNewLine & "Hover over items for help"
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub

    Private Sub tbName_TextChanged(sender As Object, e As EventArgs) Handles tbName.TextChanged

    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click

    End Sub

    ''' <summary>
    ''' Only the first dropped file is opened. As with Open, a failed conversion leaves SCXFile as
    ''' Nothing and the current view unchanged, and a profile that fails to load is not shown.
    ''' </summary>
    Private Sub HandleDragDrop(sender As Object, e As DragEventArgs) Handles MyBase.DragDrop

        Dim files = CType(e.Data.GetData(DataFormats.FileDrop), String())

        ' convert to something we can use then...
        SCXFile = SCX.File.ConvertToSCX(files(0))
        If Not SCXFile Is Nothing Then
            Me.lblStatus.Text = String.Format("Opened {0}", files(0))
            If LoadSCX() Then
                SetLoadView(True)
            Else
                SetLoadView(False)
                Me.lblStatus.Text = String.Format("Cannot open {0}", files(0))
            End If
        End If
    End Sub


    ''' <summary>
    ''' Only file drops get the Copy effect; other data keeps the None effect, so no drop follows.
    ''' </summary>
    Private Sub HandleDragEnter(sender As Object, e As DragEventArgs) Handles MyBase.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub


End Class
