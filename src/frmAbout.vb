''' <summary>
''' Shows an about box filled from the application's assembly title and version; its link labels
''' either open their own text in the shell or start an update check through frmApplicationUpdater.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With My.Application.Info
            Me.lblTitle.Text = .Title
            Me.lblVersion.Text = "Version " & .Version.ToString
        End With

        ' The banner panel is visible only when SHOW_BANNERS is False.
        Me.panelBanner.Visible = Not SHOW_BANNERS
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

    Private Sub lnkVelvoLin_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkVelvoLin.LinkClicked
        Try
            Dim psi As New System.Diagnostics.ProcessStartInfo(Me.lnkVelvoLin.Text)
            ' Shell execution makes the operating system open the link text with its default
            ' handler rather than start it as an executable.
            psi.UseShellExecute = True
            System.Diagnostics.Process.Start(psi)
        Catch ex As Exception
            ' Any failure to open the page is shown in a message box instead of propagating.
            MsgBox("Failed to open web page due to error: " & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub lnkCheckForUpdates_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCheckForUpdates.LinkClicked
        Dim frmApplicationUpdate As New frmApplicationUpdater
        ' The configured update URL and this form are handed to the updater form.
        frmApplicationUpdate.CheckForUpdates(Settings.UpdateURL, Me, False)
    End Sub
End Class
