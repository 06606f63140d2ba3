<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUnhandledException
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUnhandledException))
        Me.txtException = New System.Windows.Forms.TextBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.txtCallstack = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lnkCopy = New System.Windows.Forms.LinkLabel()
        Me.CtlFormHeader1 = New GRIDLauncher.ctlFormHeader()
        Me.SuspendLayout()
        '
        'txtException
        '
        Me.txtException.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtException.BackColor = System.Drawing.SystemColors.Window
        Me.txtException.Location = New System.Drawing.Point(12, 95)
        Me.txtException.Multiline = True
        Me.txtException.Name = "txtException"
        Me.txtException.ReadOnly = True
        Me.txtException.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtException.Size = New System.Drawing.Size(375, 105)
        Me.txtException.TabIndex = 1
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Location = New System.Drawing.Point(312, 423)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 23)
        Me.cmdClose.TabIndex = 5
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'txtCallstack
        '
        Me.txtCallstack.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCallstack.BackColor = System.Drawing.SystemColors.Window
        Me.txtCallstack.Location = New System.Drawing.Point(12, 219)
        Me.txtCallstack.Multiline = True
        Me.txtCallstack.Name = "txtCallstack"
        Me.txtCallstack.ReadOnly = True
        Me.txtCallstack.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtCallstack.Size = New System.Drawing.Size(375, 189)
        Me.txtCallstack.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 203)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Details:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 79)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Error:"
        '
        'lnkCopy
        '
        Me.lnkCopy.AutoSize = True
        Me.lnkCopy.Location = New System.Drawing.Point(9, 428)
        Me.lnkCopy.Name = "lnkCopy"
        Me.lnkCopy.Size = New System.Drawing.Size(91, 13)
        Me.lnkCopy.TabIndex = 4
        Me.lnkCopy.TabStop = True
        Me.lnkCopy.Text = "Copy Error Details"
        '
        'CtlFormHeader1
        '
        Me.CtlFormHeader1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CtlFormHeader1.Icon = CType(resources.GetObject("CtlFormHeader1.Icon"), System.Drawing.Icon)
        Me.CtlFormHeader1.Location = New System.Drawing.Point(0, 0)
        Me.CtlFormHeader1.Name = "CtlFormHeader1"
        Me.CtlFormHeader1.Size = New System.Drawing.Size(399, 62)
        Me.CtlFormHeader1.SubTitle = "An unhandled error has occurred in the application"
        Me.CtlFormHeader1.TabIndex = 6
        Me.CtlFormHeader1.Title = "Unhanded Error"
        '
        'frmUnhandledException
        '
        Me.AcceptButton = Me.cmdClose
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(399, 459)
        Me.ControlBox = False
        Me.Controls.Add(Me.lnkCopy)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtCallstack)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.txtException)
        Me.Controls.Add(Me.CtlFormHeader1)
        Me.Name = "frmUnhandledException"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmUnhandledException"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CtlFormHeader1 As ctlFormHeader
    Friend WithEvents txtException As System.Windows.Forms.TextBox
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents txtCallstack As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lnkCopy As System.Windows.Forms.LinkLabel
End Class
