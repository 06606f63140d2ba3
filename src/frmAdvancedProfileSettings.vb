''' <summary>
''' A modal dialog that loads a clsProfile's advanced settings into checkboxes and up-down controls,
''' tracks whether the user changed any of them, and writes them back only on OK or on a "Yes" at
''' the keep-changes prompt. EditProfile stores the profile, shows the form, and returns whether a
''' write-back happened. On load, change handlers are attached to the controls on both tab pages
''' before the profile is displayed. The display step then clears the modified flag, so loading
''' values does not count as a user edit. Closing with unsaved edits asks whether to keep them, and
''' Cancel keeps the dialog open.
''' </summary>
Public Class frmAdvancedProfileSettings

    ''' <summary>
    ''' Set by the change handlers and cleared after displaying or saving; only FormClosing reads
    ''' it, to decide whether to prompt.
    ''' </summary>
    Private m_Modified As Boolean
    Private m_Profile As clsProfile
    ''' <summary>
    ''' Reset by each EditProfile call and set only by SetDataIntoProfile, so it becomes
    ''' EditProfile's return value.
    ''' </summary>
    Private m_ChangesSaved As Boolean

    ''' <summary>
    ''' The profile object is edited in place. ShowDialog blocks until the form closes, so the
    ''' result is read after all the closing logic has run.
    ''' </summary>
    Public Function EditProfile(ByVal profile As clsProfile, ByVal parentForm As System.Windows.Forms.Form) As Boolean
        Me.m_Profile = profile
        Me.m_ChangesSaved = False
        Me.ShowDialog(parentForm)
        EditProfile = Me.m_ChangesSaved
    End Function

    ''' <summary>
    ''' Only direct children of the given control are visited, so a checkbox nested inside a
    ''' GroupBox or Panel on a tab page would not mark the form as modified. A Nothing parent is
    ''' ignored.
    ''' </summary>
    Private Sub AddModifiedEventHandlers(ByVal parentControl As Control)
        Dim childControl As Control
        If Not parentControl Is Nothing Then
            For Each childControl In parentControl.Controls
                Select Case True
                    Case TypeOf (childControl) Is CheckBox
                        AddHandler DirectCast(childControl, CheckBox).CheckedChanged, AddressOf Checkbox_CheckedChanged
                    Case TypeOf (childControl) Is NumericUpDown
                        AddHandler DirectCast(childControl, NumericUpDown).ValueChanged, AddressOf UpDown_ValueChanged
                End Select
            Next
        End If
    End Sub

    ''' <summary>
    ''' Setting a NumericUpDown's Value outside its Minimum..Maximum range throws
    ''' ArgumentOutOfRangeException, so every profile value shown here must fit the range set for
    ''' its control.
    ''' </summary>
    Private Sub DisplayProfile()
        With Me.m_Profile.Advanced
            With .DynamicAmbientOCC
                Me.chkDynamicAmbientOCCEnabled.Checked = .Enabled
            End With
            With .Particles
                Me.chkParticlesEnabled.Checked = .Enabled
                Me.chkParticlesCollisions.Checked = .Collisions
                Me.udParticlesMax.Value = .Maximum
            End With
            With .Physics
                Me.chkPhysicsEnvironmentalDamage.Checked = .EnvironmentalDamage
                Me.chkPhysicsVehicleDamage.Checked = .VehicleDamage
            End With
            With .PostProcess
                Me.chkPostProcessBlur.Checked = .Blur
                Me.chkPostProcessEnabled.Checked = .Enabled
            End With
            With .Reflections
                Me.udReflectionsFaces.Value = .Faces
                Me.chkReflectionsForceBilinear.Checked = .ForceBilinear
                Me.udReflectionsSize.Value = .Size
            End With
            With .Shadows
                Me.chkShadowsEnabled.Checked = .Enabled
                Me.udShadowsMaskQuality.Value = .MaskQuality
                Me.udShadowsSize.Value = .Size
            End With
            With .TrackReflections
                Me.chkTrackReflectionsEnabled.Checked = .Enabled
            End With
            With .Crowd
                Me.chkCrowdEnabled.Checked = .Enabled
            End With
            With .Groundcover
                Me.chkGroundCoverEnabled.Checked = .Enabled
                Me.udGroundcoverLayers.Value = .Layers
            End With
            With .Headlights
                Me.udHeadlightsHeadlightQuality.Value = .HeadlightQuality
            End With
            With .Mirrors
                Me.chkMirrorsEnabled.Checked = .Enabled
                Me.chkMirrorsForceBilinear.Checked = .ForceBilinear
                Me.udMirrorsWidth.Value = .Size.Width
                Me.udMirrorsHeight.Value = .Size.Height
            End With
            With .Skidmarks
                Me.chkSkidmarksEnabled.Checked = .Enabled
            End With
            With .Trees
                Me.udTreesHigh.Value = .High
                Me.udTreesLODQuality.Value = .LODQuality
                Me.udTreesLow.Value = .Low
                Me.udTreesVisibility.Value = .Visibility
            End With
            With .Vehicles
                Me.udVehiclesCharacterQuality.Value = .CharacterQuality
                Me.udVehiclesLODQuality.Value = .LODQuality
            End With
            With .Wind
                Me.chkWindGroundcover.Checked = .GroundCover
                Me.chkWindParticles.Checked = .Particles
            End With
        End With
        ' The assignments above raise CheckedChanged and ValueChanged through the handlers
        ' attached on load, so the flag must be cleared here. Otherwise the form would prompt on
        ' close even when the user changed nothing.
        Me.m_Modified = False
    End Sub

    ''' <summary>
    ''' Always returns True, so OK always saves and closes.
    ''' </summary>
    Private Function ValidateData() As Boolean
        ValidateData = True
    End Function

    ''' <summary>
    ''' Copies every control back into the profile, mirroring DisplayProfile field for field. A
    ''' setting added to one method must be added to the other as well.
    ''' </summary>
    Private Sub SetDataIntoProfile()
        With Me.m_Profile.Advanced
            With .DynamicAmbientOCC
                .Enabled = Me.chkDynamicAmbientOCCEnabled.Checked
            End With
            With .Particles
                .Enabled = Me.chkParticlesEnabled.Checked
                .Collisions = Me.chkParticlesCollisions.Checked
                .Maximum = Me.udParticlesMax.Value
            End With
            With .Physics
                .EnvironmentalDamage = Me.chkPhysicsEnvironmentalDamage.Checked
                .VehicleDamage = Me.chkPhysicsVehicleDamage.Checked
            End With
            With .PostProcess
                .Blur = Me.chkPostProcessBlur.Checked
                .Enabled = Me.chkPostProcessEnabled.Checked
            End With
            With .Reflections
                .Faces = Me.udReflectionsFaces.Value
                .ForceBilinear = Me.chkReflectionsForceBilinear.Checked
                .Size = Me.udReflectionsSize.Value
            End With
            With .Shadows
                .Enabled = Me.chkShadowsEnabled.Checked
                .MaskQuality = Me.udShadowsMaskQuality.Value
                .Size = Me.udShadowsSize.Value
            End With
            With .TrackReflections
                .Enabled = Me.chkTrackReflectionsEnabled.Checked
            End With
            With .Crowd
                .Enabled = Me.chkCrowdEnabled.Checked
            End With
            With .Groundcover
                .Enabled = Me.chkGroundCoverEnabled.Checked
                .Layers = Me.udGroundcoverLayers.Value
            End With
            With .Headlights
                .HeadlightQuality = Me.udHeadlightsHeadlightQuality.Value
            End With
            With .Mirrors
                .Enabled = Me.chkMirrorsEnabled.Checked
                .ForceBilinear = Me.chkMirrorsForceBilinear.Checked
                ' The mirror size is rebuilt from two separate up-downs; for example, width 256
                ' and height 128 give Size(256, 128).
                .Size = New Size(Me.udMirrorsWidth.Value, Me.udMirrorsHeight.Value)
            End With
            With .Skidmarks
                .Enabled = Me.chkSkidmarksEnabled.Checked
            End With
            With .Trees
                .High = Me.udTreesHigh.Value
                .LODQuality = Me.udTreesLODQuality.Value
                .Low = Me.udTreesLow.Value
                .Visibility = Me.udTreesVisibility.Value
            End With
            With .Vehicles
                .CharacterQuality = Me.udVehiclesCharacterQuality.Value
                .LODQuality = Me.udVehiclesLODQuality.Value
            End With
            With .Wind
                .GroundCover = Me.chkWindGroundcover.Checked
                .Particles = Me.chkWindParticles.Checked
            End With
        End With
        ' Clearing the flag before cmdOK calls Close means FormClosing sees no pending edits and
        ' does not prompt a second time.
        Me.m_Modified = False
        Me.m_ChangesSaved = True
    End Sub

    Private Sub frmAdvancedProfileSettings_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Reached from the Cancel button, from the OK button after saving, and from the window's
        ' close box.
        If Me.m_Modified = True Then
            Select Case MsgBox("Do you want to keep the changes you have made?", _
                                MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, _
                                "Keep Changes")
                Case MsgBoxResult.Yes
                    ' The profile is saved and the close goes ahead.
                    Me.SetDataIntoProfile()
                Case MsgBoxResult.No
                    'do nothing (don't save changes)
                Case MsgBoxResult.Cancel
                    ' Cancelling the close keeps the dialog open with the user's edits still in
                    ' the controls.
                    e.Cancel = True
            End Select
        End If
    End Sub

    Private Sub frmAdvancedProfileSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The handlers are attached before the display step, so DisplayProfile's own assignments
        ' fire them; that is why DisplayProfile clears the modified flag at its end.
        Me.AddModifiedEventHandlers(Me.TabPage1)
        Me.AddModifiedEventHandlers(Me.TabPage2)
        Me.DisplayProfile()
    End Sub

    Private Sub Checkbox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.m_Modified = True
    End Sub

    Private Sub UpDown_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.m_Modified = True
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Because ValidateData returns True, this branch always runs.
        If Me.ValidateData = True Then
            Me.SetDataIntoProfile()
            Me.Close()
        End If
    End Sub

    Private Sub frmAdvancedProfileSettings_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        With e.Graphics
            ' Draws the system exclamation icon on every repaint, 10 pixels from the left and 40
            ' pixels above the bottom of the client area, so it follows the bottom edge when the
            ' form is resized.
            .DrawIcon(System.Drawing.SystemIcons.Exclamation, 10, Me.ClientRectangle.Height - 40)
        End With
    End Sub

End Class
