<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    <Global.System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.pnlTitle = New System.Windows.Forms.Panel()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblMin = New System.Windows.Forms.Label()
        Me.lblClose = New System.Windows.Forms.Label()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.pnlSpacer2 = New System.Windows.Forms.Panel()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.pnlLogo = New System.Windows.Forms.Panel()
        Me.pnlSpacer = New System.Windows.Forms.Panel()
        Me.pnlMain1 = New System.Windows.Forms.Panel()
        Me.lblHover = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.tbName = New System.Windows.Forms.TextBox()
        Me.tbHostname = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlMain3 = New System.Windows.Forms.Panel()
        Me.lblSpacer1 = New System.Windows.Forms.Label()
        Me.lvNetworks = New System.Windows.Forms.ListView()
        Me.chAddress = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.tbAddNet = New System.Windows.Forms.TextBox()
        Me.lblDisabledMessage = New System.Windows.Forms.Label()
        Me.lblNetworks = New System.Windows.Forms.Label()
        Me.cbTunnelAll = New System.Windows.Forms.CheckBox()
        Me.ilSwitches = New System.Windows.Forms.ImageList(Me.components)
        Me.llSave = New System.Windows.Forms.LinkLabel()
        Me.llClear = New System.Windows.Forms.LinkLabel()
        Me.Errors = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.tbAutoConnectName = New System.Windows.Forms.TextBox()
        Me.tbDNSSuffix = New System.Windows.Forms.TextBox()
        Me.cbDNSSuffix = New System.Windows.Forms.CheckBox()
        Me.cbAutoConnect = New System.Windows.Forms.CheckBox()
        Me.cbOTP = New System.Windows.Forms.CheckBox()
        Me.cbAllowSave = New System.Windows.Forms.CheckBox()
        Me.cbHeartbeat = New System.Windows.Forms.CheckBox()
        Me.pnlMain2 = New System.Windows.Forms.Panel()
        Me.cbLogonScript = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.llAbout = New System.Windows.Forms.LinkLabel()
        Me.lblSeparator2 = New System.Windows.Forms.Label()
        Me.lblSeparator1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ttHelp = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlTitle.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.pnlMain1.SuspendLayout()
        Me.pnlMain3.SuspendLayout()
        CType(Me.Errors, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMain2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTitle
        '
        Me.pnlTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(47, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.pnlTitle.Controls.Add(Me.lblTitle)
        Me.pnlTitle.Controls.Add(Me.lblMin)
        Me.pnlTitle.Controls.Add(Me.lblClose)
        Me.pnlTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTitle.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlTitle.Location = New System.Drawing.Point(0, 0)
        Me.pnlTitle.Name = "pnlTitle"
        Me.pnlTitle.Size = New System.Drawing.Size(716, 50)
        Me.pnlTitle.TabIndex = 0
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.ForeColor = System.Drawing.Color.White
        Me.lblTitle.Location = New System.Drawing.Point(13, 13)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(194, 18)
        Me.lblTitle.TabIndex = 2
        Me.lblTitle.Text = "ValbeRix"
        '
        'lblMin
        '
        Me.lblMin.AutoSize = True
        Me.lblMin.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMin.ForeColor = System.Drawing.Color.Silver
        Me.lblMin.Location = New System.Drawing.Point(639, 8)
        Me.lblMin.Name = "lblMin"
        Me.lblMin.Size = New System.Drawing.Size(16, 18)
        Me.lblMin.TabIndex = 1
        Me.lblMin.Text = "_"
        '
        'lblClose
        '
        Me.lblClose.AutoSize = True
        Me.lblClose.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClose.ForeColor = System.Drawing.Color.Silver
        Me.lblClose.Location = New System.Drawing.Point(665, 15)
        Me.lblClose.Name = "lblClose"
        Me.lblClose.Size = New System.Drawing.Size(18, 18)
        Me.lblClose.TabIndex = 0
        Me.lblClose.Text = "X"
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.White
        Me.pnlTop.Controls.Add(Me.lblStatus)
        Me.pnlTop.Controls.Add(Me.pnlSpacer2)
        Me.pnlTop.Controls.Add(Me.btnOpen)
        Me.pnlTop.Controls.Add(Me.pnlLogo)
        Me.pnlTop.Controls.Add(Me.pnlSpacer)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 50)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(716, 117)
        Me.pnlTop.TabIndex = 1
        '
        'lblStatus
        '
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblStatus.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(47, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.lblStatus.Location = New System.Drawing.Point(113, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(432, 117)
        Me.lblStatus.TabIndex = 1
        Me.lblStatus.Text = "No configuration file is currently selected. Click the Open button to select a So" & _
    "phos Connect configuration file."
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlSpacer2
        '
        Me.pnlSpacer2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pnlSpacer2.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlSpacer2.Location = New System.Drawing.Point(101, 0)
        Me.pnlSpacer2.Name = "pnlSpacer2"
        Me.pnlSpacer2.Size = New System.Drawing.Size(12, 117)
        Me.pnlSpacer2.TabIndex = 4
        '
        'btnOpen
        '
        Me.btnOpen.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnOpen.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(203, Byte), Integer))
        Me.btnOpen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpen.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpen.ForeColor = System.Drawing.Color.White
        Me.btnOpen.Location = New System.Drawing.Point(565, 43)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(118, 32)
        Me.btnOpen.TabIndex = 0
        Me.btnOpen.Text = "Open"
        Me.btnOpen.UseVisualStyleBackColor = False
        '
        'pnlLogo
        '
        Me.pnlLogo.BackgroundImage = My.Resources.Resources.EvteniaConnect_Connection_Flat_Blue
        Me.pnlLogo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pnlLogo.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLogo.Location = New System.Drawing.Point(12, 0)
        Me.pnlLogo.Name = "pnlLogo"
        Me.pnlLogo.Size = New System.Drawing.Size(89, 117)
        Me.pnlLogo.TabIndex = 2
        '
        'pnlSpacer
        '
        Me.pnlSpacer.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pnlSpacer.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlSpacer.Location = New System.Drawing.Point(0, 0)
        Me.pnlSpacer.Name = "pnlSpacer"
        Me.pnlSpacer.Size = New System.Drawing.Size(12, 117)
        Me.pnlSpacer.TabIndex = 3
        '
        'pnlMain1
        '
        Me.pnlMain1.BackColor = System.Drawing.Color.White
        Me.pnlMain1.Controls.Add(Me.lblHover)
        Me.pnlMain1.Controls.Add(Me.Panel3)
        Me.pnlMain1.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlMain1.Location = New System.Drawing.Point(476, 20)
        Me.pnlMain1.Margin = New System.Windows.Forms.Padding(10)
        Me.pnlMain1.Name = "pnlMain1"
        Me.pnlMain1.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlMain1.Size = New System.Drawing.Size(220, 341)
        Me.pnlMain1.TabIndex = 2
        Me.pnlMain1.Visible = False
        '
        'lblHover
        '
        Me.lblHover.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHover.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHover.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.lblHover.Location = New System.Drawing.Point(10, 38)
        Me.lblHover.Name = "lblHover"
        Me.lblHover.Size = New System.Drawing.Size(200, 293)
        Me.lblHover.TabIndex = 11
        Me.lblHover.Text = "Welcome to ValbeRix! " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Hover over items for h" & _
    "elp"
        '
        'Panel3
        '
        Me.Panel3.BackgroundImage = My.Resources.Resources.helper_sm
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(10, 10)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(200, 28)
        Me.Panel3.TabIndex = 12
        '
        'tbName
        '
        Me.tbName.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.tbName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbName.Dock = System.Windows.Forms.DockStyle.Top
        Me.tbName.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.tbName.Location = New System.Drawing.Point(10, 38)
        Me.tbName.Name = "tbName"
        Me.tbName.Size = New System.Drawing.Size(241, 19)
        Me.tbName.TabIndex = 4
        Me.tbName.Text = "No Name"
        Me.tbName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tbHostname
        '
        Me.tbHostname.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.tbHostname.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbHostname.Dock = System.Windows.Forms.DockStyle.Top
        Me.tbHostname.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbHostname.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.tbHostname.Location = New System.Drawing.Point(10, 85)
        Me.tbHostname.Name = "tbHostname"
        Me.tbHostname.Size = New System.Drawing.Size(241, 19)
        Me.tbHostname.TabIndex = 3
        Me.tbHostname.Text = "No Host"
        Me.tbHostname.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(47, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(10, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 18)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Target Host"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(47, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(10, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(133, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Connection Name"
        '
        'pnlMain3
        '
        Me.pnlMain3.BackColor = System.Drawing.Color.White
        Me.pnlMain3.Controls.Add(Me.lblSpacer1)
        Me.pnlMain3.Controls.Add(Me.lvNetworks)
        Me.pnlMain3.Controls.Add(Me.tbAddNet)
        Me.pnlMain3.Controls.Add(Me.lblDisabledMessage)
        Me.pnlMain3.Controls.Add(Me.lblNetworks)
        Me.pnlMain3.Controls.Add(Me.cbTunnelAll)
        Me.pnlMain3.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlMain3.Location = New System.Drawing.Point(291, 20)
        Me.pnlMain3.Name = "pnlMain3"
        Me.pnlMain3.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlMain3.Size = New System.Drawing.Size(175, 341)
        Me.pnlMain3.TabIndex = 4
        Me.pnlMain3.Visible = False
        '
        'lblSpacer1
        '
        Me.lblSpacer1.BackColor = System.Drawing.Color.Transparent
        Me.lblSpacer1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblSpacer1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpacer1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblSpacer1.Location = New System.Drawing.Point(10, 302)
        Me.lblSpacer1.Margin = New System.Windows.Forms.Padding(3, 0, 3, 10)
        Me.lblSpacer1.Name = "lblSpacer1"
        Me.lblSpacer1.Padding = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.lblSpacer1.Size = New System.Drawing.Size(155, 10)
        Me.lblSpacer1.TabIndex = 9
        '
        'lvNetworks
        '
        Me.lvNetworks.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.lvNetworks.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lvNetworks.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvNetworks.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chAddress})
        Me.lvNetworks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvNetworks.Enabled = False
        Me.lvNetworks.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvNetworks.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.lvNetworks.FullRowSelect = True
        Me.lvNetworks.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.Errors.SetIconAlignment(Me.lvNetworks, System.Windows.Forms.ErrorIconAlignment.TopRight)
        Me.lvNetworks.Location = New System.Drawing.Point(10, 82)
        Me.lvNetworks.MultiSelect = False
        Me.lvNetworks.Name = "lvNetworks"
        Me.lvNetworks.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lvNetworks.RightToLeftLayout = True
        Me.lvNetworks.ShowGroups = False
        Me.lvNetworks.Size = New System.Drawing.Size(155, 230)
        Me.lvNetworks.SmallImageList = Me.ImageList1
        Me.lvNetworks.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvNetworks.TabIndex = 6
        Me.lvNetworks.UseCompatibleStateImageBehavior = False
        Me.lvNetworks.View = System.Windows.Forms.View.Details
        '
        'chAddress
        '
        Me.chAddress.Text = "Address"
        Me.chAddress.Width = 170
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "trash")
        '
        'tbAddNet
        '
        Me.tbAddNet.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.tbAddNet.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbAddNet.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tbAddNet.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAddNet.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.tbAddNet.Location = New System.Drawing.Point(10, 312)
        Me.tbAddNet.Name = "tbAddNet"
        Me.tbAddNet.Size = New System.Drawing.Size(155, 19)
        Me.tbAddNet.TabIndex = 4
        Me.tbAddNet.Text = "Add New"
        '
        'lblDisabledMessage
        '
        Me.lblDisabledMessage.BackColor = System.Drawing.Color.Transparent
        Me.lblDisabledMessage.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblDisabledMessage.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDisabledMessage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblDisabledMessage.Location = New System.Drawing.Point(10, 61)
        Me.lblDisabledMessage.Margin = New System.Windows.Forms.Padding(3, 0, 3, 10)
        Me.lblDisabledMessage.Name = "lblDisabledMessage"
        Me.lblDisabledMessage.Padding = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.lblDisabledMessage.Size = New System.Drawing.Size(155, 21)
        Me.lblDisabledMessage.TabIndex = 8
        Me.lblDisabledMessage.Text = "Disabled by Tunnel All"
        '
        'lblNetworks
        '
        Me.lblNetworks.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblNetworks.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNetworks.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(47, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.lblNetworks.Location = New System.Drawing.Point(10, 43)
        Me.lblNetworks.Name = "lblNetworks"
        Me.lblNetworks.Size = New System.Drawing.Size(155, 18)
        Me.lblNetworks.TabIndex = 1
        Me.lblNetworks.Text = "Networks"
        '
        'cbTunnelAll
        '
        Me.cbTunnelAll.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbTunnelAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cbTunnelAll.Checked = True
        Me.cbTunnelAll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbTunnelAll.Dock = System.Windows.Forms.DockStyle.Top
        Me.cbTunnelAll.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cbTunnelAll.FlatAppearance.BorderSize = 0
        Me.cbTunnelAll.FlatAppearance.CheckedBackColor = System.Drawing.Color.White
        Me.cbTunnelAll.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.cbTunnelAll.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.cbTunnelAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbTunnelAll.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTunnelAll.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(47, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.cbTunnelAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cbTunnelAll.ImageIndex = 1
        Me.cbTunnelAll.ImageList = Me.ilSwitches
        Me.cbTunnelAll.Location = New System.Drawing.Point(10, 10)
        Me.cbTunnelAll.Name = "cbTunnelAll"
        Me.cbTunnelAll.Size = New System.Drawing.Size(155, 33)
        Me.cbTunnelAll.TabIndex = 7
        Me.cbTunnelAll.Text = "Tunnel All"
        Me.cbTunnelAll.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbTunnelAll.UseVisualStyleBackColor = True
        '
        'ilSwitches
        '
        Me.ilSwitches.ImageStream = CType(resources.GetObject("ilSwitches.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilSwitches.TransparentColor = System.Drawing.Color.Transparent
        Me.ilSwitches.Images.SetKeyName(0, "Off")
        Me.ilSwitches.Images.SetKeyName(1, "On")
        '
        'llSave
        '
        Me.llSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.llSave.AutoSize = True
        Me.llSave.Location = New System.Drawing.Point(617, 8)
        Me.llSave.Name = "llSave"
        Me.llSave.Size = New System.Drawing.Size(32, 13)
        Me.llSave.TabIndex = 5
        Me.llSave.TabStop = True
        Me.llSave.Text = "Save"
        Me.llSave.Visible = False
        '
        'llClear
        '
        Me.llClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.llClear.AutoSize = True
        Me.llClear.Location = New System.Drawing.Point(569, 8)
        Me.llClear.Name = "llClear"
        Me.llClear.Size = New System.Drawing.Size(31, 13)
        Me.llClear.TabIndex = 6
        Me.llClear.TabStop = True
        Me.llClear.Text = "Clear"
        Me.llClear.Visible = False
        '
        'Errors
        '
        Me.Errors.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.Errors.ContainerControl = Me
        '
        'tbAutoConnectName
        '
        Me.tbAutoConnectName.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.tbAutoConnectName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbAutoConnectName.Dock = System.Windows.Forms.DockStyle.Top
        Me.tbAutoConnectName.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAutoConnectName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.tbAutoConnectName.Location = New System.Drawing.Point(10, 236)
        Me.tbAutoConnectName.Name = "tbAutoConnectName"
        Me.tbAutoConnectName.Size = New System.Drawing.Size(241, 19)
        Me.tbAutoConnectName.TabIndex = 14
        Me.tbAutoConnectName.Text = "Enter a host / DNS suffix"
        Me.tbAutoConnectName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tbAutoConnectName.Visible = False
        '
        'tbDNSSuffix
        '
        Me.tbDNSSuffix.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.tbDNSSuffix.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tbDNSSuffix.Dock = System.Windows.Forms.DockStyle.Top
        Me.tbDNSSuffix.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDNSSuffix.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.tbDNSSuffix.Location = New System.Drawing.Point(10, 288)
        Me.tbDNSSuffix.Name = "tbDNSSuffix"
        Me.tbDNSSuffix.Size = New System.Drawing.Size(241, 19)
        Me.tbDNSSuffix.TabIndex = 16
        Me.tbDNSSuffix.Text = "Enter a DNS suffix"
        Me.tbDNSSuffix.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tbDNSSuffix.Visible = False
        '
        'cbDNSSuffix
        '
        Me.cbDNSSuffix.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbDNSSuffix.BackColor = System.Drawing.Color.White
        Me.cbDNSSuffix.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cbDNSSuffix.Dock = System.Windows.Forms.DockStyle.Top
        Me.cbDNSSuffix.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cbDNSSuffix.FlatAppearance.BorderSize = 0
        Me.cbDNSSuffix.FlatAppearance.CheckedBackColor = System.Drawing.Color.White
        Me.cbDNSSuffix.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.cbDNSSuffix.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.cbDNSSuffix.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbDNSSuffix.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDNSSuffix.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(47, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.cbDNSSuffix.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cbDNSSuffix.ImageIndex = 0
        Me.cbDNSSuffix.ImageList = Me.ilSwitches
        Me.cbDNSSuffix.Location = New System.Drawing.Point(10, 255)
        Me.cbDNSSuffix.Name = "cbDNSSuffix"
        Me.cbDNSSuffix.Size = New System.Drawing.Size(241, 33)
        Me.cbDNSSuffix.TabIndex = 15
        Me.cbDNSSuffix.Text = "Set Client DNS Suffix"
        Me.cbDNSSuffix.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbDNSSuffix.UseVisualStyleBackColor = False
        '
        'cbAutoConnect
        '
        Me.cbAutoConnect.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbAutoConnect.BackColor = System.Drawing.Color.White
        Me.cbAutoConnect.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cbAutoConnect.Dock = System.Windows.Forms.DockStyle.Top
        Me.cbAutoConnect.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cbAutoConnect.FlatAppearance.BorderSize = 0
        Me.cbAutoConnect.FlatAppearance.CheckedBackColor = System.Drawing.Color.White
        Me.cbAutoConnect.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.cbAutoConnect.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.cbAutoConnect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbAutoConnect.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbAutoConnect.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(47, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.cbAutoConnect.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cbAutoConnect.ImageIndex = 0
        Me.cbAutoConnect.ImageList = Me.ilSwitches
        Me.cbAutoConnect.Location = New System.Drawing.Point(10, 203)
        Me.cbAutoConnect.Name = "cbAutoConnect"
        Me.cbAutoConnect.Size = New System.Drawing.Size(241, 33)
        Me.cbAutoConnect.TabIndex = 9
        Me.cbAutoConnect.Text = "Auto-Connect Tunnel"
        Me.cbAutoConnect.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbAutoConnect.UseVisualStyleBackColor = False
        '
        'cbOTP
        '
        Me.cbOTP.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbOTP.BackColor = System.Drawing.Color.White
        Me.cbOTP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cbOTP.Dock = System.Windows.Forms.DockStyle.Top
        Me.cbOTP.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cbOTP.FlatAppearance.BorderSize = 0
        Me.cbOTP.FlatAppearance.CheckedBackColor = System.Drawing.Color.White
        Me.cbOTP.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.cbOTP.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.cbOTP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbOTP.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbOTP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(47, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.cbOTP.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cbOTP.ImageIndex = 0
        Me.cbOTP.ImageList = Me.ilSwitches
        Me.cbOTP.Location = New System.Drawing.Point(10, 170)
        Me.cbOTP.Name = "cbOTP"
        Me.cbOTP.Size = New System.Drawing.Size(241, 33)
        Me.cbOTP.TabIndex = 8
        Me.cbOTP.Text = "Prompt for 2FA"
        Me.cbOTP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbOTP.UseVisualStyleBackColor = False
        '
        'cbAllowSave
        '
        Me.cbAllowSave.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbAllowSave.BackColor = System.Drawing.Color.White
        Me.cbAllowSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cbAllowSave.Dock = System.Windows.Forms.DockStyle.Top
        Me.cbAllowSave.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cbAllowSave.FlatAppearance.BorderSize = 0
        Me.cbAllowSave.FlatAppearance.CheckedBackColor = System.Drawing.Color.White
        Me.cbAllowSave.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.cbAllowSave.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.cbAllowSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbAllowSave.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbAllowSave.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(47, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.cbAllowSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cbAllowSave.ImageIndex = 0
        Me.cbAllowSave.ImageList = Me.ilSwitches
        Me.cbAllowSave.Location = New System.Drawing.Point(10, 137)
        Me.cbAllowSave.Name = "cbAllowSave"
        Me.cbAllowSave.Size = New System.Drawing.Size(241, 33)
        Me.cbAllowSave.TabIndex = 7
        Me.cbAllowSave.Text = "Allow Password Saving"
        Me.cbAllowSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbAllowSave.UseVisualStyleBackColor = False
        '
        'cbHeartbeat
        '
        Me.cbHeartbeat.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbHeartbeat.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cbHeartbeat.Dock = System.Windows.Forms.DockStyle.Top
        Me.cbHeartbeat.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cbHeartbeat.FlatAppearance.BorderSize = 0
        Me.cbHeartbeat.FlatAppearance.CheckedBackColor = System.Drawing.Color.White
        Me.cbHeartbeat.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.cbHeartbeat.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.cbHeartbeat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbHeartbeat.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbHeartbeat.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(47, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.cbHeartbeat.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cbHeartbeat.ImageIndex = 0
        Me.cbHeartbeat.ImageList = Me.ilSwitches
        Me.cbHeartbeat.Location = New System.Drawing.Point(10, 104)
        Me.cbHeartbeat.Name = "cbHeartbeat"
        Me.cbHeartbeat.Size = New System.Drawing.Size(241, 33)
        Me.cbHeartbeat.TabIndex = 6
        Me.cbHeartbeat.Text = "Send Security Heartbeat"
        Me.cbHeartbeat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbHeartbeat.UseVisualStyleBackColor = True
        '
        'pnlMain2
        '
        Me.pnlMain2.BackColor = System.Drawing.Color.White
        Me.pnlMain2.Controls.Add(Me.cbLogonScript)
        Me.pnlMain2.Controls.Add(Me.tbDNSSuffix)
        Me.pnlMain2.Controls.Add(Me.cbDNSSuffix)
        Me.pnlMain2.Controls.Add(Me.tbAutoConnectName)
        Me.pnlMain2.Controls.Add(Me.cbAutoConnect)
        Me.pnlMain2.Controls.Add(Me.cbOTP)
        Me.pnlMain2.Controls.Add(Me.cbAllowSave)
        Me.pnlMain2.Controls.Add(Me.cbHeartbeat)
        Me.pnlMain2.Controls.Add(Me.tbHostname)
        Me.pnlMain2.Controls.Add(Me.Label3)
        Me.pnlMain2.Controls.Add(Me.Label5)
        Me.pnlMain2.Controls.Add(Me.tbName)
        Me.pnlMain2.Controls.Add(Me.Label1)
        Me.pnlMain2.Controls.Add(Me.Label6)
        Me.pnlMain2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain2.Location = New System.Drawing.Point(20, 20)
        Me.pnlMain2.Name = "pnlMain2"
        Me.pnlMain2.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlMain2.Size = New System.Drawing.Size(261, 341)
        Me.pnlMain2.TabIndex = 11
        Me.pnlMain2.Visible = False
        '
        'cbLogonScript
        '
        Me.cbLogonScript.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbLogonScript.BackColor = System.Drawing.Color.White
        Me.cbLogonScript.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cbLogonScript.Dock = System.Windows.Forms.DockStyle.Top
        Me.cbLogonScript.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cbLogonScript.FlatAppearance.BorderSize = 0
        Me.cbLogonScript.FlatAppearance.CheckedBackColor = System.Drawing.Color.White
        Me.cbLogonScript.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.cbLogonScript.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.cbLogonScript.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbLogonScript.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbLogonScript.ForeColor = System.Drawing.Color.FromArgb(CType(CType(21, Byte), Integer), CType(CType(47, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.cbLogonScript.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cbLogonScript.ImageIndex = 0
        Me.cbLogonScript.ImageList = Me.ilSwitches
        Me.cbLogonScript.Location = New System.Drawing.Point(10, 307)
        Me.cbLogonScript.Name = "cbLogonScript"
        Me.cbLogonScript.Size = New System.Drawing.Size(241, 33)
        Me.cbLogonScript.TabIndex = 19
        Me.cbLogonScript.Text = "Run logon script"
        Me.cbLogonScript.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cbLogonScript.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(10, 57)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3, 0, 3, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Padding = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.Label5.Size = New System.Drawing.Size(241, 10)
        Me.Label5.TabIndex = 17
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(10, 10)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3, 0, 3, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Padding = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.Label6.Size = New System.Drawing.Size(241, 10)
        Me.Label6.TabIndex = 18
        '
        'llAbout
        '
        Me.llAbout.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.llAbout.AutoSize = True
        Me.llAbout.Location = New System.Drawing.Point(666, 8)
        Me.llAbout.Name = "llAbout"
        Me.llAbout.Size = New System.Drawing.Size(35, 13)
        Me.llAbout.TabIndex = 12
        Me.llAbout.TabStop = True
        Me.llAbout.Text = "About"
        '
        'lblSeparator2
        '
        Me.lblSeparator2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSeparator2.AutoSize = True
        Me.lblSeparator2.Location = New System.Drawing.Point(653, 8)
        Me.lblSeparator2.Name = "lblSeparator2"
        Me.lblSeparator2.Size = New System.Drawing.Size(9, 13)
        Me.lblSeparator2.TabIndex = 13
        Me.lblSeparator2.Text = "|"
        Me.lblSeparator2.Visible = False
        '
        'lblSeparator1
        '
        Me.lblSeparator1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSeparator1.AutoSize = True
        Me.lblSeparator1.Location = New System.Drawing.Point(604, 8)
        Me.lblSeparator1.Name = "lblSeparator1"
        Me.lblSeparator1.Size = New System.Drawing.Size(9, 13)
        Me.lblSeparator1.TabIndex = 14
        Me.lblSeparator1.Text = "|"
        Me.lblSeparator1.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.pnlMain2)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.pnlMain3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.pnlMain1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 167)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(20)
        Me.Panel1.Size = New System.Drawing.Size(716, 381)
        Me.Panel1.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(281, 20)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 0, 3, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Padding = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.Label4.Size = New System.Drawing.Size(10, 341)
        Me.Label4.TabIndex = 14
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(466, 20)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 0, 3, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.Label2.Size = New System.Drawing.Size(10, 341)
        Me.Label2.TabIndex = 13
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.llSave)
        Me.Panel2.Controls.Add(Me.lblSeparator1)
        Me.Panel2.Controls.Add(Me.llClear)
        Me.Panel2.Controls.Add(Me.llAbout)
        Me.Panel2.Controls.Add(Me.lblSeparator2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 548)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(716, 25)
        Me.Panel2.TabIndex = 16
        '
        'ttHelp
        '
        Me.ttHelp.IsBalloon = True
        Me.ttHelp.ShowAlways = True
        '
        'MainForm
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(716, 573)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.pnlTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MainForm"
        Me.pnlTitle.ResumeLayout(False)
        Me.pnlTitle.PerformLayout()
        Me.pnlTop.ResumeLayout(False)
        Me.pnlMain1.ResumeLayout(False)
        Me.pnlMain3.ResumeLayout(False)
        Me.pnlMain3.PerformLayout()
        CType(Me.Errors, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMain2.ResumeLayout(False)
        Me.pnlMain2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTitle As System.Windows.Forms.Panel
    Friend WithEvents lblMin As System.Windows.Forms.Label
    Friend WithEvents lblClose As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents pnlMain1 As System.Windows.Forms.Panel
    Friend WithEvents tbHostname As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlMain3 As System.Windows.Forms.Panel
    Friend WithEvents tbAddNet As System.Windows.Forms.TextBox
    Friend WithEvents lblNetworks As System.Windows.Forms.Label
    Friend WithEvents pnlLogo As System.Windows.Forms.Panel
    Friend WithEvents tbName As System.Windows.Forms.TextBox
    Friend WithEvents llSave As System.Windows.Forms.LinkLabel
    Friend WithEvents llClear As System.Windows.Forms.LinkLabel
    Friend WithEvents Errors As System.Windows.Forms.ErrorProvider
    Friend WithEvents cbHeartbeat As System.Windows.Forms.CheckBox
    Friend WithEvents pnlMain2 As System.Windows.Forms.Panel
    Friend WithEvents cbAllowSave As System.Windows.Forms.CheckBox
    Friend WithEvents cbOTP As System.Windows.Forms.CheckBox
    Friend WithEvents pnlSpacer As System.Windows.Forms.Panel
    Friend WithEvents pnlSpacer2 As System.Windows.Forms.Panel
    Friend WithEvents cbAutoConnect As System.Windows.Forms.CheckBox
    Friend WithEvents lvNetworks As System.Windows.Forms.ListView
    Friend WithEvents chAddress As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ilSwitches As System.Windows.Forms.ImageList
    Friend WithEvents lblSeparator2 As System.Windows.Forms.Label
    Friend WithEvents llAbout As System.Windows.Forms.LinkLabel
    Friend WithEvents lblSeparator1 As System.Windows.Forms.Label
    Friend WithEvents tbAutoConnectName As System.Windows.Forms.TextBox
    Friend WithEvents cbTunnelAll As System.Windows.Forms.CheckBox
    Friend WithEvents lblDisabledMessage As System.Windows.Forms.Label
    Friend WithEvents cbDNSSuffix As System.Windows.Forms.CheckBox
    Friend WithEvents tbDNSSuffix As System.Windows.Forms.TextBox
    Friend WithEvents lblSpacer1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblHover As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ttHelp As System.Windows.Forms.ToolTip
    Friend WithEvents cbLogonScript As System.Windows.Forms.CheckBox

End Class
