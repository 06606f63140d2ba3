''' <summary>
''' Dialog for editing the configured file paths and the automatic-update flag. On load it copies
''' the values from Settings into its controls, and any later edit sets a modified flag. OK
''' validates and writes the values back, then saves. DisplaySettings shows the dialog modally and
''' reports whether that save happened.
''' </summary>
Public Class frmSettings
    Private m_Modified As Boolean
    Private m_ChangesSaved As Boolean

    ''' <summary>
    ''' Blocks until the dialog closes. Returns True only when OK saved changes, and False after
    ''' Cancel, an OK with no edits, or closing the window.
    ''' </summary>
    Public Function DisplaySettings(ByVal parentForm As Form) As Boolean
        Me.ShowDialog(parentForm)

        Return Me.m_ChangesSaved
    End Function

    ''' <summary>
    ''' Checks the three location controls in order and stops at the first one that fails.
    ''' </summary>
    Private Function ValidateData() As Boolean
        If Not Me.CtlFileLocationHSC.ValidateData() Then
            Return False
        End If

        If Not Me.CtlFileLocationHSI.ValidateData() Then
            Return False
        End If

        If Not Me.CtlFileLocationGRID.ValidateData() Then
            Return False
        End If

        Return True
    End Function

    Private Sub frmSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me.CtlFormHeader1
            .Title = "Settings"
            .SubTitle = "Set-up the locations of GRID files and other configurations"
            .Icon = My.Resources.Settings
        End With

        With Settings
            Me.CtlFileLocationHSC.Filename = .HardwareSettingsConfigPath
            Me.CtlFileLocationHSI.Filename = .HardwareSettingsInfoPath
            Me.CtlFileLocationGRID.Filename = .GRIDExePath
            ' Any tri-state value other than No shows as checked, so an unset value displays as
            ' enabled.
            Me.chkAutomaticUpdates.Checked = (.AutomaticUpdates <> enumBooleanTriState.No)
        End With

        Me.chkAutomaticUpdates.Text = Me.chkAutomaticUpdates.Text.Replace("<PRODUCT>", My.Application.Info.Title)

        ' The flag is reset after the controls are filled, because assigning Checked above can
        ' raise CheckedChanged and mark the form as modified.
        Me.m_Modified = False
        Me.m_ChangesSaved = False
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' With no edits, OK just closes without validating or saving.
        If Me.m_Modified Then
            ' On failed validation the dialog stays open and nothing is written.
            If Me.ValidateData Then
                With Settings
                    .HardwareSettingsConfigPath = Me.CtlFileLocationHSC.Filename
                    .HardwareSettingsInfoPath = Me.CtlFileLocationHSI.Filename
                    .GRIDExePath = Me.CtlFileLocationGRID.Filename
                    If Me.chkAutomaticUpdates.Checked Then
                        .AutomaticUpdates = enumBooleanTriState.Yes
                    Else
                        .AutomaticUpdates = enumBooleanTriState.No
                    End If


                    .Save()
                    Me.m_ChangesSaved = True
                End With
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each change handler only marks the form as modified; nothing is saved until OK.
    ''' </summary>
    Private Sub CtlFileLocationHSC_Modified() Handles CtlFileLocationHSC.Modified
        Me.m_Modified = True
    End Sub

    Private Sub CtlFileLocationHSI_Modified() Handles CtlFileLocationHSI.Modified
        Me.m_Modified = True
    End Sub

    Private Sub CtlFileLocationGRID_Modified() Handles CtlFileLocationGRID.Modified
        Me.m_Modified = True
    End Sub

    Private Sub chkAutomaticUpdates_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAutomaticUpdates.CheckedChanged
        Me.m_Modified = True
    End Sub

    Private Sub lnkCheckForUpdates_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCheckForUpdates.LinkClicked
        Dim dlg As New frmApplicationUpdater

        dlg.CheckForUpdates(Settings.UpdateURL, Me, False)
    End Sub

End Class
