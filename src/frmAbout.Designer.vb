<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.CtlGridBanner1 = New GRIDLauncher.ctlGridBanner()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lnkVelvoLin = New System.Windows.Forms.LinkLabel()
        Me.panelBanner = New System.Windows.Forms.Panel()
        Me.lnkCheckForUpdates = New System.Windows.Forms.LinkLabel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdOK.Location = New System.Drawing.Point(121, 354)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 0
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(12, 211)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(292, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Developed by Sam Example"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.Location = New System.Drawing.Point(12, 168)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(292, 13)
        Me.lblTitle.TabIndex = 4
        Me.lblTitle.Text = "<Title>"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.Location = New System.Drawing.Point(12, 185)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(292, 13)
        Me.lblVersion.TabIndex = 5
        Me.lblVersion.Text = "<Version>"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CtlGridBanner1
        '
        Me.CtlGridBanner1.BackColor = System.Drawing.Color.Black
        Me.CtlGridBanner1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CtlGridBanner1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CtlGridBanner1.Image = My.Resources.Resources.AboutBanner
        Me.CtlGridBanner1.Location = New System.Drawing.Point(0, 0)
        Me.CtlGridBanner1.Name = "CtlGridBanner1"
        Me.CtlGridBanner1.Size = New System.Drawing.Size(316, 146)
        Me.CtlGridBanner1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(12, 299)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(292, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "For all your GRID needs visit:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnkVelvoLin
        '
        Me.lnkVelvoLin.Location = New System.Drawing.Point(12, 313)
        Me.lnkVelvoLin.Name = "lnkVelvoLin"
        Me.lnkVelvoLin.Size = New System.Drawing.Size(292, 19)
        Me.lnkVelvoLin.TabIndex = 2
        Me.lnkVelvoLin.TabStop = True
        Me.lnkVelvoLin.Text = "www.racingportal.example"
        Me.lnkVelvoLin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'panelBanner
        '
        Me.panelBanner.Location = New System.Drawing.Point(0, 0)
        Me.panelBanner.Name = "panelBanner"
        Me.panelBanner.Size = New System.Drawing.Size(316, 146)
        Me.panelBanner.TabIndex = 3
        '
        'lnkCheckForUpdates
        '
        Me.lnkCheckForUpdates.Location = New System.Drawing.Point(12, 248)
        Me.lnkCheckForUpdates.Name = "lnkCheckForUpdates"
        Me.lnkCheckForUpdates.Size = New System.Drawing.Size(292, 13)
        Me.lnkCheckForUpdates.TabIndex = 1
        Me.lnkCheckForUpdates.TabStop = True
        Me.lnkCheckForUpdates.Text = "Check for updates now"
        Me.lnkCheckForUpdates.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(12, 264)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(292, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "(Requires an internet connection)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmAbout
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdOK
        Me.ClientSize = New System.Drawing.Size(316, 389)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lnkCheckForUpdates)
        Me.Controls.Add(Me.panelBanner)
        Me.Controls.Add(Me.lnkVelvoLin)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.CtlGridBanner1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAbout"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CtlGridBanner1 As ctlGridBanner
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lnkVelvoLin As System.Windows.Forms.LinkLabel
    Friend WithEvents panelBanner As System.Windows.Forms.Panel
    Friend WithEvents lnkCheckForUpdates As System.Windows.Forms.LinkLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
