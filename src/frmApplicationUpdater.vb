' Runs the application update check and download. CheckForUpdates shows a status form, asks
' clsApplicationUpdater whether a newer version exists, and then either opens this form modally or
' reports the result. Load fills the form's texts from that updater, so m_ApplicationUpdater must
' be set before the form is shown. The download runs synchronously in cmdDownload_Click. The
' DownloadProgress handler calls DoEvents so the Close button stays usable, and it passes
' m_Cancelled back to the updater through the ByRef cancel flag. m_DownloadInProgress stops Close
' from closing the form while a download is running.
Imports System.IO

Public Class frmApplicationUpdater
    Private WithEvents m_ApplicationUpdater As clsApplicationUpdater

    Private m_Cancelled As Boolean
    Private m_DownloadInProgress As Boolean

    ''' <summary>
    ''' silentErrors hides the "up to date", "definition not found" and exception messages, but a
    ''' newer version still opens the dialog.
    ''' </summary>
    Public Sub CheckForUpdates(ByVal applicationUpdateDefinitionURL As String, ByVal parentForm As Form, ByVal silentErrors As Boolean)
        Dim frmStatus As frmStartingGRID = Nothing
        Try
            'display "searching..."
            frmStatus = New frmStartingGRID("Checking for updates")
            Me.Cursor = Cursors.WaitCursor
            frmStatus.Show(parentForm)
            frmStatus.Refresh()
            ' DoEvents lets the status form paint before the blocking update check below.
            My.Application.DoEvents()

            'initialize application updater
            m_ApplicationUpdater = New clsApplicationUpdater(applicationUpdateDefinitionURL)

            'check whether a new version is available
            Dim newVersionAvailable As Boolean
            newVersionAvailable = m_ApplicationUpdater.IsNewVersionAvailable()
            If newVersionAvailable Then
                Me.Cursor = Cursors.Default
                'close status screen
                frmStatus.Close()
                ' The field is cleared so the Finally block does not close the status form a
                ' second time.
                frmStatus = Nothing
                My.Application.DoEvents()
                'show update description
                Me.ShowDialog(parentForm)
            Else
                If Not silentErrors Then
                    Me.Cursor = Cursors.Default
                    frmStatus.Close()
                    frmStatus = Nothing
                    My.Application.DoEvents()
                    'check whether we could determine the status of the update
                    If Not m_ApplicationUpdater.DoesURLExist(applicationUpdateDefinitionURL) Then
                        MsgBox("Cannot determine whether there is a new version of the application as the update definition file could not be located at:" + vbCrLf + vbCrLf + applicationUpdateDefinitionURL, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Cannot Detect Update")
                    Else
                        MsgBox("Application is up to date - no new updates available", MsgBoxStyle.Information, "No Updates Available")
                    End If
                End If
            End If

        Catch exp As Exception
            Me.Cursor = Cursors.Default
            If Not silentErrors Then
                MsgBox("Failed to check for errors: " + exp.Message)
            End If
        Finally
            ' When the status form is still open, on the silent path or after an exception,
            ' Finally closes it, and any error from closing is swallowed.
            Try
                'close status screen if appropriate
                If Not frmStatus Is Nothing Then
                    frmStatus.Close()
                    frmStatus = Nothing
                    My.Application.DoEvents()
                End If
            Catch
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' An existing target file is deleted here after the user confirms, before any download starts.
    ''' Declining the prompt or failing the delete returns False and puts focus back on the path
    ''' box.
    ''' </summary>
    Private Function ValidateData() As Boolean
        'mandatory check - is a filename specified?
        If txtTargetPath.Text.Trim = String.Empty Then
            MsgBox("A filename to save the download as has not been specified", MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, "Filename Not Specified")
            txtTargetPath.Focus()
            Return False
        End If

        'check if the file already exists (if it does, verify whether it should be deleted)
        If File.Exists(txtTargetPath.Text) Then
            If MsgBox("The file to save the download as already exists.  Do you want to overwrite the file?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "File Already Exists") = MsgBoxResult.Yes Then
                'yes - let's try to delete the file to overwrite
                Try
                    File.Delete(txtTargetPath.Text)
                Catch exp As Exception
                    MsgBox("Failed to delete the existing file '" + Path.GetFileName(txtTargetPath.Text) + "' due to the following error:" + vbCrLf + vbCrLf + exp.Message, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Cannot Overwrite Download File")
                    txtTargetPath.Focus()
                    Return False
                End Try
            Else
                txtTargetPath.Focus()
                Return False
            End If
        End If

        Return True
    End Function

    Private Sub frmApplicationUpdater_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'set main form texts based on the application title
        Me.Text = My.Application.Info.Title
        ' This depends on CheckForUpdates having created m_ApplicationUpdater before ShowDialog.
        CtlFormHeader1.SubTitle = "Version " + m_ApplicationUpdater.AvailableVersion.ToString + " of " + My.Application.Info.Title + " is available for download"

        'hide progress info
        PB.Visible = False
        lblProgress.Text = String.Empty
        lblProgress.Visible = False

        'display change description
        With m_ApplicationUpdater
            txtUpdateDescription.Text = .ChangeDescription
            txtTargetPath.Text = .SuggestedSaveAsFilename
        End With
    End Sub

    Private Sub txtTargetPath_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTargetPath.Validated
        'remove unnecessary spaces
        txtTargetPath.Text = txtTargetPath.Text.Trim
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' During a download the button reads "Cancel", and clicking it only sets the flag; the
        ' progress handler passes the flag on to the updater.
        m_Cancelled = True
        'close form if not currently downloading
        If Not m_DownloadInProgress Then
            Me.Close()
        End If
    End Sub

    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        'validate data and download if valid only
        If ValidateData() Then
            m_Cancelled = False
            m_DownloadInProgress = True
            cmdDownload.Enabled = False
            cmdClose.Text = "Cancel"
            ' Control states are restored after this Try whether the download succeeds, fails or
            ' is cancelled.
            Try
                'start download
                m_ApplicationUpdater.Download(txtTargetPath.Text)
                ' m_Cancelled is checked after Download returns, so a cancelled download is
                ' reported as cancelled even if a partial file exists.
                If Not m_Cancelled Then
                    If File.Exists(txtTargetPath.Text) Then
                        MsgBox("File downloaded successfully to '" + txtTargetPath.Text + "'", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Download Successful")
                    Else
                        MsgBox("Cannot find downloaded file at location '" + txtTargetPath.Text + "'", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Download File Not Found")
                    End If
                Else
                    MsgBox("The download has been cancelled", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Download Cancelled")
                End If

            Catch exp As Exception
                MsgBox("Failed to download file: " + exp.Message, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Download Failed")
            End Try
            'hide progress info
            PB.Visible = False
            lblProgress.Visible = False
            cmdDownload.Enabled = True
            m_DownloadInProgress = False
            cmdClose.Text = "Close"
        End If
    End Sub

    Private Sub m_ApplicationUpdater_DownloadProgress(ByVal bytesSoFar As Long, ByVal totalBytesToDownload As Long, ByRef cancel As Boolean) Handles m_ApplicationUpdater.DownloadProgress
        Try
            'display progress info
            With PB
                ' When the total is unknown (zero), the percentage is skipped to avoid dividing by
                ' zero, and the bar keeps its last value.
                If totalBytesToDownload > 0 Then
                    ' For example, 51200 of 102400 bytes gives 51200 * 100 / 102400 = 50.
                    .Value = CInt(bytesSoFar * 100 / totalBytesToDownload)
                End If
                .Visible = True
            End With
            With lblProgress
                ' Sizes are shown as whole kilobytes; 51200 of 102400 bytes reads "50 KB of 100
                ' KB".
                .Text = FormatNumber(bytesSoFar / 1024, 0) + " KB of " + FormatNumber(totalBytesToDownload / 1024, 0) + " KB"
                .Visible = True
            End With

            'handle cancel
            If m_Cancelled Then
                cancel = True
            End If

            'update gui
            My.Application.DoEvents()

        Catch
        End Try
    End Sub


    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        Dim fileExt As String
        Dim sfd As SaveFileDialog
        Try
            'Initialize file dialog
            sfd = New SaveFileDialog
            ' The filter uses the suggested file's extension; with ".zip" it becomes "Download
            ' file (.zip)|*.zip".
            fileExt = Path.GetExtension(m_ApplicationUpdater.SuggestedSaveAsFilename)
            With sfd
                .Title = "Save Download As"
                .Filter = "Download file (" + fileExt + ")|*" + fileExt
                .FileName = txtTargetPath.Text
                ' Overwriting is confirmed later by ValidateData, so the dialog does not ask as
                ' well.
                .OverwritePrompt = False
                If .ShowDialog = DialogResult.OK Then
                    txtTargetPath.Text = .FileName
                End If
            End With
            sfd.Dispose()
        Catch
        End Try

    End Sub


End Class
