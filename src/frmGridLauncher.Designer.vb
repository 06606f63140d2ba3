<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGridLauncher
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGridLauncher))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboAspectRatio = New System.Windows.Forms.ComboBox()
        Me.cboResolution = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboGraphicsCard = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboRefreshRate = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.panelDesignerHidder = New System.Windows.Forms.Panel()
        Me.cmdLaunch = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtCommandLineParameters = New System.Windows.Forms.TextBox()
        Me.lnkRestoreDefaults = New System.Windows.Forms.LinkLabel()
        Me.chkFullScreen = New System.Windows.Forms.CheckBox()
        Me.chkVSync = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.panelControls = New System.Windows.Forms.Panel()
        Me.cmdAdvanced = New System.Windows.Forms.Button()
        Me.udGamma = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.panelWindowSize = New System.Windows.Forms.Panel()
        Me.udWindowLeft = New System.Windows.Forms.NumericUpDown()
        Me.udWindowHeight = New System.Windows.Forms.NumericUpDown()
        Me.lblWindowLeft = New System.Windows.Forms.Label()
        Me.lblWindowHeight = New System.Windows.Forms.Label()
        Me.lblWindowTop = New System.Windows.Forms.Label()
        Me.udWindowWidth = New System.Windows.Forms.NumericUpDown()
        Me.udWindowTop = New System.Windows.Forms.NumericUpDown()
        Me.lblWindowWidth = New System.Windows.Forms.Label()
        Me.tabProfiles = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.mnuPopup = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuPopupRename = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPopupCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPopupDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.lnkConfigure = New System.Windows.Forms.LinkLabel()
        Me.lnkAbout = New System.Windows.Forms.LinkLabel()
        Me.chkCloseWhenLaunch = New System.Windows.Forms.CheckBox()
        Me.grpOptions = New System.Windows.Forms.GroupBox()
        Me.cboProcessor = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboPriority = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CtlGridBanner1 = New GRIDLauncher.ctlGridBanner()
        Me.panelControls.SuspendLayout()
        CType(Me.udGamma, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelWindowSize.SuspendLayout()
        CType(Me.udWindowLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udWindowHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udWindowWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udWindowTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabProfiles.SuspendLayout()
        Me.mnuPopup.SuspendLayout()
        Me.grpOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(0, 84)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "&Aspect ratio:"
        '
        'cboAspectRatio
        '
        Me.cboAspectRatio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboAspectRatio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAspectRatio.FormattingEnabled = True
        Me.cboAspectRatio.Location = New System.Drawing.Point(172, 81)
        Me.cboAspectRatio.Name = "cboAspectRatio"
        Me.cboAspectRatio.Size = New System.Drawing.Size(262, 21)
        Me.cboAspectRatio.TabIndex = 7
        '
        'cboResolution
        '
        Me.cboResolution.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboResolution.FormattingEnabled = True
        Me.cboResolution.Items.AddRange(New Object() {"Normal", "4:3", "5:4", "16:9", "16:10", "5:3", "Custom"})
        Me.cboResolution.Location = New System.Drawing.Point(172, 27)
        Me.cboResolution.Name = "cboResolution"
        Me.cboResolution.Size = New System.Drawing.Size(262, 21)
        Me.cboResolution.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(0, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "&Resolution (w x h):"
        '
        'cboGraphicsCard
        '
        Me.cboGraphicsCard.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboGraphicsCard.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGraphicsCard.FormattingEnabled = True
        Me.cboGraphicsCard.Items.AddRange(New Object() {"Normal", "4:3", "5:4", "16:9", "16:10", "5:3", "Custom"})
        Me.cboGraphicsCard.Location = New System.Drawing.Point(172, 0)
        Me.cboGraphicsCard.Name = "cboGraphicsCard"
        Me.cboGraphicsCard.Size = New System.Drawing.Size(262, 21)
        Me.cboGraphicsCard.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(0, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "&Graphics card:"
        '
        'cboRefreshRate
        '
        Me.cboRefreshRate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboRefreshRate.FormattingEnabled = True
        Me.cboRefreshRate.Items.AddRange(New Object() {"Normal", "4:3", "5:4", "16:9", "16:10", "5:3", "Custom"})
        Me.cboRefreshRate.Location = New System.Drawing.Point(172, 54)
        Me.cboRefreshRate.Name = "cboRefreshRate"
        Me.cboRefreshRate.Size = New System.Drawing.Size(262, 21)
        Me.cboRefreshRate.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(0, 57)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Refresh rate (&Hz):"
        '
        'panelDesignerHidder
        '
        Me.panelDesignerHidder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelDesignerHidder.Location = New System.Drawing.Point(0, 0)
        Me.panelDesignerHidder.Name = "panelDesignerHidder"
        Me.panelDesignerHidder.Size = New System.Drawing.Size(487, 120)
        Me.panelDesignerHidder.TabIndex = 7
        '
        'cmdLaunch
        '
        Me.cmdLaunch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdLaunch.Location = New System.Drawing.Point(371, 512)
        Me.cmdLaunch.Name = "cmdLaunch"
        Me.cmdLaunch.Size = New System.Drawing.Size(104, 23)
        Me.cmdLaunch.TabIndex = 6
        Me.cmdLaunch.Text = "Launch GRID"
        Me.cmdLaunch.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(0, 182)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(131, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "&Command line parameters:"
        '
        'txtCommandLineParameters
        '
        Me.txtCommandLineParameters.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCommandLineParameters.Location = New System.Drawing.Point(172, 179)
        Me.txtCommandLineParameters.Name = "txtCommandLineParameters"
        Me.txtCommandLineParameters.Size = New System.Drawing.Size(262, 20)
        Me.txtCommandLineParameters.TabIndex = 14
        '
        'lnkRestoreDefaults
        '
        Me.lnkRestoreDefaults.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnkRestoreDefaults.AutoSize = True
        Me.lnkRestoreDefaults.BackColor = System.Drawing.Color.Transparent
        Me.lnkRestoreDefaults.Location = New System.Drawing.Point(77, 517)
        Me.lnkRestoreDefaults.Name = "lnkRestoreDefaults"
        Me.lnkRestoreDefaults.Size = New System.Drawing.Size(132, 13)
        Me.lnkRestoreDefaults.TabIndex = 4
        Me.lnkRestoreDefaults.TabStop = True
        Me.lnkRestoreDefaults.Text = "Restore Launcher defaults"
        Me.ToolTip1.SetToolTip(Me.lnkRestoreDefaults, "This will clear out any stored settings (E.g. Location of GRID.exe, config files " & _
                "etc)")
        '
        'chkFullScreen
        '
        Me.chkFullScreen.BackColor = System.Drawing.Color.Transparent
        Me.chkFullScreen.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFullScreen.Location = New System.Drawing.Point(-2, 106)
        Me.chkFullScreen.Name = "chkFullScreen"
        Me.chkFullScreen.Size = New System.Drawing.Size(188, 24)
        Me.chkFullScreen.TabIndex = 8
        Me.chkFullScreen.Text = "&Full screen:"
        Me.chkFullScreen.UseVisualStyleBackColor = False
        '
        'chkVSync
        '
        Me.chkVSync.BackColor = System.Drawing.Color.Transparent
        Me.chkVSync.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkVSync.Location = New System.Drawing.Point(-2, 128)
        Me.chkVSync.Name = "chkVSync"
        Me.chkVSync.Size = New System.Drawing.Size(188, 24)
        Me.chkVSync.TabIndex = 10
        Me.chkVSync.Text = "&VSync:"
        Me.chkVSync.UseVisualStyleBackColor = False
        '
        'panelControls
        '
        Me.panelControls.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelControls.BackColor = System.Drawing.Color.Transparent
        Me.panelControls.Controls.Add(Me.cmdAdvanced)
        Me.panelControls.Controls.Add(Me.udGamma)
        Me.panelControls.Controls.Add(Me.Label6)
        Me.panelControls.Controls.Add(Me.Label3)
        Me.panelControls.Controls.Add(Me.chkVSync)
        Me.panelControls.Controls.Add(Me.Label1)
        Me.panelControls.Controls.Add(Me.chkFullScreen)
        Me.panelControls.Controls.Add(Me.cboAspectRatio)
        Me.panelControls.Controls.Add(Me.Label2)
        Me.panelControls.Controls.Add(Me.txtCommandLineParameters)
        Me.panelControls.Controls.Add(Me.cboResolution)
        Me.panelControls.Controls.Add(Me.Label5)
        Me.panelControls.Controls.Add(Me.cboGraphicsCard)
        Me.panelControls.Controls.Add(Me.Label4)
        Me.panelControls.Controls.Add(Me.cboRefreshRate)
        Me.panelControls.Controls.Add(Me.panelWindowSize)
        Me.panelControls.Location = New System.Drawing.Point(26, 173)
        Me.panelControls.Name = "panelControls"
        Me.panelControls.Size = New System.Drawing.Size(434, 228)
        Me.panelControls.TabIndex = 1
        '
        'cmdAdvanced
        '
        Me.cmdAdvanced.Location = New System.Drawing.Point(359, 205)
        Me.cmdAdvanced.Name = "cmdAdvanced"
        Me.cmdAdvanced.Size = New System.Drawing.Size(75, 23)
        Me.cmdAdvanced.TabIndex = 15
        Me.cmdAdvanced.Text = "Advanced..."
        Me.cmdAdvanced.UseVisualStyleBackColor = True
        '
        'udGamma
        '
        Me.udGamma.DecimalPlaces = 1
        Me.udGamma.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.udGamma.Location = New System.Drawing.Point(172, 153)
        Me.udGamma.Maximum = New Decimal(New Integer() {25, 0, 0, 65536})
        Me.udGamma.Minimum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.udGamma.Name = "udGamma"
        Me.udGamma.Size = New System.Drawing.Size(78, 20)
        Me.udGamma.TabIndex = 12
        Me.udGamma.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(0, 155)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Ga&mma:"
        '
        'panelWindowSize
        '
        Me.panelWindowSize.Controls.Add(Me.udWindowLeft)
        Me.panelWindowSize.Controls.Add(Me.udWindowHeight)
        Me.panelWindowSize.Controls.Add(Me.lblWindowLeft)
        Me.panelWindowSize.Controls.Add(Me.lblWindowHeight)
        Me.panelWindowSize.Controls.Add(Me.lblWindowTop)
        Me.panelWindowSize.Controls.Add(Me.udWindowWidth)
        Me.panelWindowSize.Controls.Add(Me.udWindowTop)
        Me.panelWindowSize.Controls.Add(Me.lblWindowWidth)
        Me.panelWindowSize.Location = New System.Drawing.Point(198, 108)
        Me.panelWindowSize.Name = "panelWindowSize"
        Me.panelWindowSize.Size = New System.Drawing.Size(236, 47)
        Me.panelWindowSize.TabIndex = 9
        Me.panelWindowSize.Visible = False
        '
        'udWindowLeft
        '
        Me.udWindowLeft.Location = New System.Drawing.Point(45, 0)
        Me.udWindowLeft.Name = "udWindowLeft"
        Me.udWindowLeft.Size = New System.Drawing.Size(57, 20)
        Me.udWindowLeft.TabIndex = 1
        '
        'udWindowHeight
        '
        Me.udWindowHeight.Location = New System.Drawing.Point(178, 26)
        Me.udWindowHeight.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udWindowHeight.Name = "udWindowHeight"
        Me.udWindowHeight.Size = New System.Drawing.Size(57, 20)
        Me.udWindowHeight.TabIndex = 7
        Me.udWindowHeight.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblWindowLeft
        '
        Me.lblWindowLeft.AutoSize = True
        Me.lblWindowLeft.Location = New System.Drawing.Point(-2, 3)
        Me.lblWindowLeft.Name = "lblWindowLeft"
        Me.lblWindowLeft.Size = New System.Drawing.Size(28, 13)
        Me.lblWindowLeft.TabIndex = 0
        Me.lblWindowLeft.Text = "Left:"
        '
        'lblWindowHeight
        '
        Me.lblWindowHeight.AutoSize = True
        Me.lblWindowHeight.Location = New System.Drawing.Point(123, 29)
        Me.lblWindowHeight.Name = "lblWindowHeight"
        Me.lblWindowHeight.Size = New System.Drawing.Size(41, 13)
        Me.lblWindowHeight.TabIndex = 6
        Me.lblWindowHeight.Text = "Height:"
        '
        'lblWindowTop
        '
        Me.lblWindowTop.AutoSize = True
        Me.lblWindowTop.Location = New System.Drawing.Point(123, 3)
        Me.lblWindowTop.Name = "lblWindowTop"
        Me.lblWindowTop.Size = New System.Drawing.Size(29, 13)
        Me.lblWindowTop.TabIndex = 2
        Me.lblWindowTop.Text = "Top:"
        '
        'udWindowWidth
        '
        Me.udWindowWidth.Location = New System.Drawing.Point(45, 26)
        Me.udWindowWidth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udWindowWidth.Name = "udWindowWidth"
        Me.udWindowWidth.Size = New System.Drawing.Size(57, 20)
        Me.udWindowWidth.TabIndex = 5
        Me.udWindowWidth.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'udWindowTop
        '
        Me.udWindowTop.Location = New System.Drawing.Point(178, 0)
        Me.udWindowTop.Name = "udWindowTop"
        Me.udWindowTop.Size = New System.Drawing.Size(57, 20)
        Me.udWindowTop.TabIndex = 3
        '
        'lblWindowWidth
        '
        Me.lblWindowWidth.AutoSize = True
        Me.lblWindowWidth.Location = New System.Drawing.Point(-2, 29)
        Me.lblWindowWidth.Name = "lblWindowWidth"
        Me.lblWindowWidth.Size = New System.Drawing.Size(38, 13)
        Me.lblWindowWidth.TabIndex = 4
        Me.lblWindowWidth.Text = "Width:"
        '
        'tabProfiles
        '
        Me.tabProfiles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabProfiles.Controls.Add(Me.TabPage1)
        Me.tabProfiles.Location = New System.Drawing.Point(12, 139)
        Me.tabProfiles.Name = "tabProfiles"
        Me.tabProfiles.SelectedIndex = 0
        Me.tabProfiles.Size = New System.Drawing.Size(463, 274)
        Me.tabProfiles.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(455, 248)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Default"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'mnuPopup
        '
        Me.mnuPopup.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPopupRename, Me.ToolStripMenuItem1, Me.mnuPopupCopy, Me.mnuPopupDelete})
        Me.mnuPopup.Name = "mnuPopup"
        Me.mnuPopup.Size = New System.Drawing.Size(125, 76)
        '
        'mnuPopupRename
        '
        Me.mnuPopupRename.Name = "mnuPopupRename"
        Me.mnuPopupRename.Size = New System.Drawing.Size(124, 22)
        Me.mnuPopupRename.Text = "Rename"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(121, 6)
        '
        'mnuPopupCopy
        '
        Me.mnuPopupCopy.Name = "mnuPopupCopy"
        Me.mnuPopupCopy.Size = New System.Drawing.Size(124, 22)
        Me.mnuPopupCopy.Text = "Copy"
        '
        'mnuPopupDelete
        '
        Me.mnuPopupDelete.Name = "mnuPopupDelete"
        Me.mnuPopupDelete.Size = New System.Drawing.Size(124, 22)
        Me.mnuPopupDelete.Text = "Delete"
        '
        'lnkConfigure
        '
        Me.lnkConfigure.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnkConfigure.AutoSize = True
        Me.lnkConfigure.Location = New System.Drawing.Point(9, 517)
        Me.lnkConfigure.Name = "lnkConfigure"
        Me.lnkConfigure.Size = New System.Drawing.Size(45, 13)
        Me.lnkConfigure.TabIndex = 3
        Me.lnkConfigure.TabStop = True
        Me.lnkConfigure.Text = "Settings"
        '
        'lnkAbout
        '
        Me.lnkAbout.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnkAbout.AutoSize = True
        Me.lnkAbout.Location = New System.Drawing.Point(241, 517)
        Me.lnkAbout.Name = "lnkAbout"
        Me.lnkAbout.Size = New System.Drawing.Size(35, 13)
        Me.lnkAbout.TabIndex = 5
        Me.lnkAbout.TabStop = True
        Me.lnkAbout.Text = "About"
        '
        'chkCloseWhenLaunch
        '
        Me.chkCloseWhenLaunch.AutoSize = True
        Me.chkCloseWhenLaunch.Location = New System.Drawing.Point(17, 46)
        Me.chkCloseWhenLaunch.Name = "chkCloseWhenLaunch"
        Me.chkCloseWhenLaunch.Size = New System.Drawing.Size(226, 17)
        Me.chkCloseWhenLaunch.TabIndex = 4
        Me.chkCloseWhenLaunch.Text = "C&lose GRID Launcher when starting GRID"
        Me.chkCloseWhenLaunch.UseVisualStyleBackColor = True
        '
        'grpOptions
        '
        Me.grpOptions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpOptions.Controls.Add(Me.cboProcessor)
        Me.grpOptions.Controls.Add(Me.Label8)
        Me.grpOptions.Controls.Add(Me.cboPriority)
        Me.grpOptions.Controls.Add(Me.Label7)
        Me.grpOptions.Controls.Add(Me.chkCloseWhenLaunch)
        Me.grpOptions.Location = New System.Drawing.Point(12, 423)
        Me.grpOptions.Name = "grpOptions"
        Me.grpOptions.Size = New System.Drawing.Size(463, 75)
        Me.grpOptions.TabIndex = 2
        Me.grpOptions.TabStop = False
        Me.grpOptions.Text = "Options"
        '
        'cboProcessor
        '
        Me.cboProcessor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProcessor.FormattingEnabled = True
        Me.cboProcessor.Location = New System.Drawing.Point(324, 19)
        Me.cboProcessor.Name = "cboProcessor"
        Me.cboProcessor.Size = New System.Drawing.Size(65, 21)
        Me.cboProcessor.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(229, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(57, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Processor:"
        '
        'cboPriority
        '
        Me.cboPriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPriority.FormattingEnabled = True
        Me.cboPriority.Location = New System.Drawing.Point(98, 19)
        Me.cboPriority.Name = "cboPriority"
        Me.cboPriority.Size = New System.Drawing.Size(99, 21)
        Me.cboPriority.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(14, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Priority:"
        '
        'CtlGridBanner1
        '
        Me.CtlGridBanner1.BackColor = System.Drawing.Color.Black
        Me.CtlGridBanner1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CtlGridBanner1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CtlGridBanner1.Image = My.Resources.Resources.GridBannerLauncher_Small
        Me.CtlGridBanner1.Location = New System.Drawing.Point(0, 0)
        Me.CtlGridBanner1.Name = "CtlGridBanner1"
        Me.CtlGridBanner1.Size = New System.Drawing.Size(487, 120)
        Me.CtlGridBanner1.TabIndex = 7
        Me.CtlGridBanner1.TabStop = False
        '
        'frmGridLauncher
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(487, 547)
        Me.Controls.Add(Me.grpOptions)
        Me.Controls.Add(Me.panelControls)
        Me.Controls.Add(Me.lnkConfigure)
        Me.Controls.Add(Me.lnkAbout)
        Me.Controls.Add(Me.tabProfiles)
        Me.Controls.Add(Me.cmdLaunch)
        Me.Controls.Add(Me.lnkRestoreDefaults)
        Me.Controls.Add(Me.panelDesignerHidder)
        Me.Controls.Add(Me.CtlGridBanner1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmGridLauncher"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GRID Launcher"
        Me.panelControls.ResumeLayout(False)
        Me.panelControls.PerformLayout()
        CType(Me.udGamma, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelWindowSize.ResumeLayout(False)
        Me.panelWindowSize.PerformLayout()
        CType(Me.udWindowLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udWindowHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udWindowWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udWindowTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabProfiles.ResumeLayout(False)
        Me.mnuPopup.ResumeLayout(False)
        Me.grpOptions.ResumeLayout(False)
        Me.grpOptions.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CtlGridBanner1 As GRIDLauncher.ctlGridBanner
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboAspectRatio As System.Windows.Forms.ComboBox
    Friend WithEvents cboResolution As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboGraphicsCard As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboRefreshRate As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents panelDesignerHidder As System.Windows.Forms.Panel
    Friend WithEvents cmdLaunch As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCommandLineParameters As System.Windows.Forms.TextBox
    Friend WithEvents lnkRestoreDefaults As System.Windows.Forms.LinkLabel
    Friend WithEvents chkFullScreen As System.Windows.Forms.CheckBox
    Friend WithEvents chkVSync As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents panelControls As System.Windows.Forms.Panel
    Friend WithEvents tabProfiles As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents mnuPopup As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuPopupRename As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuPopupDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lnkConfigure As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkAbout As System.Windows.Forms.LinkLabel
    Friend WithEvents udGamma As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkCloseWhenLaunch As System.Windows.Forms.CheckBox
    Friend WithEvents grpOptions As System.Windows.Forms.GroupBox
    Friend WithEvents cboPriority As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboProcessor As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents udWindowTop As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblWindowTop As System.Windows.Forms.Label
    Friend WithEvents udWindowLeft As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblWindowLeft As System.Windows.Forms.Label
    Friend WithEvents panelWindowSize As System.Windows.Forms.Panel
    Friend WithEvents udWindowHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblWindowHeight As System.Windows.Forms.Label
    Friend WithEvents udWindowWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblWindowWidth As System.Windows.Forms.Label
    Friend WithEvents cmdAdvanced As System.Windows.Forms.Button
    Friend WithEvents mnuPopupCopy As System.Windows.Forms.ToolStripMenuItem

End Class
