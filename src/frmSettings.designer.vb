<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettings))
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.chkAutomaticUpdates = New System.Windows.Forms.CheckBox
        Me.lnkCheckForUpdates = New System.Windows.Forms.LinkLabel
        Me.CtlFormHeader1 = New GRIDLauncher.ctlFormHeader
        Me.CtlFileLocationGRID = New GRIDLauncher.ctlFileLocation
        Me.CtlFileLocationHSI = New GRIDLauncher.ctlFileLocation
        Me.CtlFileLocationHSC = New GRIDLauncher.ctlFileLocation
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.Location = New System.Drawing.Point(404, 270)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 5
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(485, 270)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 6
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'chkAutomaticUpdates
        '
        Me.chkAutomaticUpdates.AutoSize = True
        Me.chkAutomaticUpdates.Location = New System.Drawing.Point(12, 231)
        Me.chkAutomaticUpdates.Name = "chkAutomaticUpdates"
        Me.chkAutomaticUpdates.Size = New System.Drawing.Size(374, 17)
        Me.chkAutomaticUpdates.TabIndex = 3
        Me.chkAutomaticUpdates.Text = "Check for <PRODUCT> updates on start up (requires internet connection)"
        Me.chkAutomaticUpdates.UseVisualStyleBackColor = True
        '
        'lnkCheckForUpdates
        '
        Me.lnkCheckForUpdates.AutoSize = True
        Me.lnkCheckForUpdates.Location = New System.Drawing.Point(29, 251)
        Me.lnkCheckForUpdates.Name = "lnkCheckForUpdates"
        Me.lnkCheckForUpdates.Size = New System.Drawing.Size(117, 13)
        Me.lnkCheckForUpdates.TabIndex = 4
        Me.lnkCheckForUpdates.TabStop = True
        Me.lnkCheckForUpdates.Text = "Check for updates now"
        '
        'CtlFormHeader1
        '
        Me.CtlFormHeader1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CtlFormHeader1.Icon = Nothing
        Me.CtlFormHeader1.Location = New System.Drawing.Point(0, 0)
        Me.CtlFormHeader1.Name = "CtlFormHeader1"
        Me.CtlFormHeader1.Size = New System.Drawing.Size(573, 65)
        Me.CtlFormHeader1.SubTitle = "<Sub Title>"
        Me.CtlFormHeader1.TabIndex = 7
        Me.CtlFormHeader1.Title = "<Title>"
        '
        'CtlFileLocationGRID
        '
        Me.CtlFileLocationGRID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CtlFileLocationGRID.BrowseTitle = "Where is the GRID.exe file?"
        Me.CtlFileLocationGRID.Caption = "GRID Executable location:"
        Me.CtlFileLocationGRID.FileDescription = "GRID Executable"
        Me.CtlFileLocationGRID.Filename = ""
        Me.CtlFileLocationGRID.Filter = "Executable files (.exe)|*.exe"
        Me.CtlFileLocationGRID.Location = New System.Drawing.Point(12, 176)
        Me.CtlFileLocationGRID.Name = "CtlFileLocationGRID"
        Me.CtlFileLocationGRID.Size = New System.Drawing.Size(548, 39)
        Me.CtlFileLocationGRID.TabIndex = 2
        '
        'CtlFileLocationHSI
        '
        Me.CtlFileLocationHSI.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CtlFileLocationHSI.BrowseTitle = "Where is the hardware_settings_info.xml file?"
        Me.CtlFileLocationHSI.Caption = "Hardware Settings Info file location:"
        Me.CtlFileLocationHSI.FileDescription = "Hardware Settings Info"
        Me.CtlFileLocationHSI.Filename = ""
        Me.CtlFileLocationHSI.Filter = "XML files (.xml)|*.xml"
        Me.CtlFileLocationHSI.Location = New System.Drawing.Point(12, 131)
        Me.CtlFileLocationHSI.Name = "CtlFileLocationHSI"
        Me.CtlFileLocationHSI.Size = New System.Drawing.Size(548, 39)
        Me.CtlFileLocationHSI.TabIndex = 1
        '
        'CtlFileLocationHSC
        '
        Me.CtlFileLocationHSC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CtlFileLocationHSC.BrowseTitle = "Where is the hardware_settings_config.xml file?"
        Me.CtlFileLocationHSC.Caption = "Hardware Settings Config file location:"
        Me.CtlFileLocationHSC.FileDescription = "Hardware Settings Config"
        Me.CtlFileLocationHSC.Filename = ""
        Me.CtlFileLocationHSC.Filter = "XML files (.xml)|*.xml"
        Me.CtlFileLocationHSC.Location = New System.Drawing.Point(12, 86)
        Me.CtlFileLocationHSC.Name = "CtlFileLocationHSC"
        Me.CtlFileLocationHSC.Size = New System.Drawing.Size(548, 39)
        Me.CtlFileLocationHSC.TabIndex = 0
        '
        'frmSettings
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(573, 305)
        Me.Controls.Add(Me.lnkCheckForUpdates)
        Me.Controls.Add(Me.chkAutomaticUpdates)
        Me.Controls.Add(Me.CtlFormHeader1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.CtlFileLocationGRID)
        Me.Controls.Add(Me.CtlFileLocationHSI)
        Me.Controls.Add(Me.CtlFileLocationHSC)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GRID Launcher"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CtlFileLocationHSC As GRIDLauncher.ctlFileLocation
    Friend WithEvents CtlFileLocationHSI As GRIDLauncher.ctlFileLocation
    Friend WithEvents CtlFileLocationGRID As GRIDLauncher.ctlFileLocation
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents CtlFormHeader1 As GRIDLauncher.ctlFormHeader
    Friend WithEvents chkAutomaticUpdates As System.Windows.Forms.CheckBox
    Friend WithEvents lnkCheckForUpdates As System.Windows.Forms.LinkLabel
End Class
