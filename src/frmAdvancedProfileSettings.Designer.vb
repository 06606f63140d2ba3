<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdvancedProfileSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdvancedProfileSettings))
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkPostProcessEnabled = New System.Windows.Forms.CheckBox
        Me.chkPostProcessBlur = New System.Windows.Forms.CheckBox
        Me.chkShadowsEnabled = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkCrowdEnabled = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkGroundCoverEnabled = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.chkDynamicAmbientOCCEnabled = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.chkTrackReflectionsEnabled = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.chkPhysicsEnvironmentalDamage = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.chkPhysicsVehicleDamage = New System.Windows.Forms.CheckBox
        Me.chkSkidmarksEnabled = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.chkWindParticles = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.chkWindGroundcover = New System.Windows.Forms.CheckBox
        Me.chkParticlesEnabled = New System.Windows.Forms.CheckBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.chkParticlesCollisions = New System.Windows.Forms.CheckBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.udParticlesMax = New System.Windows.Forms.NumericUpDown
        Me.udShadowsSize = New System.Windows.Forms.NumericUpDown
        Me.Label12 = New System.Windows.Forms.Label
        Me.udShadowsMaskQuality = New System.Windows.Forms.NumericUpDown
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.udHeadlightsHeadlightQuality = New System.Windows.Forms.NumericUpDown
        Me.Label15 = New System.Windows.Forms.Label
        Me.udGroundcoverLayers = New System.Windows.Forms.NumericUpDown
        Me.Label16 = New System.Windows.Forms.Label
        Me.udTreesVisibility = New System.Windows.Forms.NumericUpDown
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.udTreesLow = New System.Windows.Forms.NumericUpDown
        Me.Label19 = New System.Windows.Forms.Label
        Me.udTreesHigh = New System.Windows.Forms.NumericUpDown
        Me.Label20 = New System.Windows.Forms.Label
        Me.udVehiclesLODQuality = New System.Windows.Forms.NumericUpDown
        Me.Label21 = New System.Windows.Forms.Label
        Me.udVehiclesCharacterQuality = New System.Windows.Forms.NumericUpDown
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.udReflectionsSize = New System.Windows.Forms.NumericUpDown
        Me.Label24 = New System.Windows.Forms.Label
        Me.udReflectionsFaces = New System.Windows.Forms.NumericUpDown
        Me.Label25 = New System.Windows.Forms.Label
        Me.chkReflectionsForceBilinear = New System.Windows.Forms.CheckBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.udMirrorsWidth = New System.Windows.Forms.NumericUpDown
        Me.Label27 = New System.Windows.Forms.Label
        Me.chkMirrorsForceBilinear = New System.Windows.Forms.CheckBox
        Me.chkMirrorsEnabled = New System.Windows.Forms.CheckBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.udMirrorsHeight = New System.Windows.Forms.NumericUpDown
        Me.Label29 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.udTreesLODQuality = New System.Windows.Forms.NumericUpDown
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        CType(Me.udParticlesMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udShadowsSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udShadowsMaskQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udHeadlightsHeadlightQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udGroundcoverLayers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udTreesVisibility, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udTreesLow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udTreesHigh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udVehiclesLODQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udVehiclesCharacterQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udReflectionsSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udReflectionsFaces, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udMirrorsWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udMirrorsHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.udTreesLODQuality, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.Location = New System.Drawing.Point(488, 371)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancel.TabIndex = 64
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.Location = New System.Drawing.Point(407, 371)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 63
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 129)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Post Process"
        '
        'chkPostProcessEnabled
        '
        Me.chkPostProcessEnabled.AutoSize = True
        Me.chkPostProcessEnabled.Location = New System.Drawing.Point(23, 145)
        Me.chkPostProcessEnabled.Name = "chkPostProcessEnabled"
        Me.chkPostProcessEnabled.Size = New System.Drawing.Size(65, 17)
        Me.chkPostProcessEnabled.TabIndex = 12
        Me.chkPostProcessEnabled.Text = "Enabled"
        Me.chkPostProcessEnabled.UseVisualStyleBackColor = True
        '
        'chkPostProcessBlur
        '
        Me.chkPostProcessBlur.AutoSize = True
        Me.chkPostProcessBlur.Location = New System.Drawing.Point(129, 145)
        Me.chkPostProcessBlur.Name = "chkPostProcessBlur"
        Me.chkPostProcessBlur.Size = New System.Drawing.Size(44, 17)
        Me.chkPostProcessBlur.TabIndex = 13
        Me.chkPostProcessBlur.Text = "Blur"
        Me.chkPostProcessBlur.UseVisualStyleBackColor = True
        '
        'chkShadowsEnabled
        '
        Me.chkShadowsEnabled.AutoSize = True
        Me.chkShadowsEnabled.Location = New System.Drawing.Point(23, 227)
        Me.chkShadowsEnabled.Name = "chkShadowsEnabled"
        Me.chkShadowsEnabled.Size = New System.Drawing.Size(65, 17)
        Me.chkShadowsEnabled.TabIndex = 21
        Me.chkShadowsEnabled.Text = "Enabled"
        Me.chkShadowsEnabled.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 211)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Shadows"
        '
        'chkCrowdEnabled
        '
        Me.chkCrowdEnabled.AutoSize = True
        Me.chkCrowdEnabled.Location = New System.Drawing.Point(23, 20)
        Me.chkCrowdEnabled.Name = "chkCrowdEnabled"
        Me.chkCrowdEnabled.Size = New System.Drawing.Size(65, 17)
        Me.chkCrowdEnabled.TabIndex = 29
        Me.chkCrowdEnabled.Text = "Enabled"
        Me.chkCrowdEnabled.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 13)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Crowd"
        '
        'chkGroundCoverEnabled
        '
        Me.chkGroundCoverEnabled.AutoSize = True
        Me.chkGroundCoverEnabled.Location = New System.Drawing.Point(23, 56)
        Me.chkGroundCoverEnabled.Name = "chkGroundCoverEnabled"
        Me.chkGroundCoverEnabled.Size = New System.Drawing.Size(65, 17)
        Me.chkGroundCoverEnabled.TabIndex = 31
        Me.chkGroundCoverEnabled.Text = "Enabled"
        Me.chkGroundCoverEnabled.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(85, 13)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "Ground Cover"
        '
        'chkDynamicAmbientOCCEnabled
        '
        Me.chkDynamicAmbientOCCEnabled.AutoSize = True
        Me.chkDynamicAmbientOCCEnabled.Location = New System.Drawing.Point(23, 20)
        Me.chkDynamicAmbientOCCEnabled.Name = "chkDynamicAmbientOCCEnabled"
        Me.chkDynamicAmbientOCCEnabled.Size = New System.Drawing.Size(65, 17)
        Me.chkDynamicAmbientOCCEnabled.TabIndex = 2
        Me.chkDynamicAmbientOCCEnabled.Text = "Enabled"
        Me.chkDynamicAmbientOCCEnabled.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(133, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Dynamic Ambient OCC"
        '
        'chkTrackReflectionsEnabled
        '
        Me.chkTrackReflectionsEnabled.AutoSize = True
        Me.chkTrackReflectionsEnabled.Location = New System.Drawing.Point(23, 268)
        Me.chkTrackReflectionsEnabled.Name = "chkTrackReflectionsEnabled"
        Me.chkTrackReflectionsEnabled.Size = New System.Drawing.Size(65, 17)
        Me.chkTrackReflectionsEnabled.TabIndex = 27
        Me.chkTrackReflectionsEnabled.Text = "Enabled"
        Me.chkTrackReflectionsEnabled.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(3, 252)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(108, 13)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "Track Reflections"
        '
        'chkPhysicsEnvironmentalDamage
        '
        Me.chkPhysicsEnvironmentalDamage.AutoSize = True
        Me.chkPhysicsEnvironmentalDamage.Location = New System.Drawing.Point(23, 104)
        Me.chkPhysicsEnvironmentalDamage.Name = "chkPhysicsEnvironmentalDamage"
        Me.chkPhysicsEnvironmentalDamage.Size = New System.Drawing.Size(136, 17)
        Me.chkPhysicsEnvironmentalDamage.TabIndex = 9
        Me.chkPhysicsEnvironmentalDamage.Text = "Environmental Damage"
        Me.chkPhysicsEnvironmentalDamage.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(3, 88)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Physics"
        '
        'chkPhysicsVehicleDamage
        '
        Me.chkPhysicsVehicleDamage.AutoSize = True
        Me.chkPhysicsVehicleDamage.Location = New System.Drawing.Point(197, 104)
        Me.chkPhysicsVehicleDamage.Name = "chkPhysicsVehicleDamage"
        Me.chkPhysicsVehicleDamage.Size = New System.Drawing.Size(104, 17)
        Me.chkPhysicsVehicleDamage.TabIndex = 10
        Me.chkPhysicsVehicleDamage.Text = "Vehicle Damage"
        Me.chkPhysicsVehicleDamage.UseVisualStyleBackColor = True
        '
        'chkSkidmarksEnabled
        '
        Me.chkSkidmarksEnabled.AutoSize = True
        Me.chkSkidmarksEnabled.Location = New System.Drawing.Point(23, 175)
        Me.chkSkidmarksEnabled.Name = "chkSkidmarksEnabled"
        Me.chkSkidmarksEnabled.Size = New System.Drawing.Size(65, 17)
        Me.chkSkidmarksEnabled.TabIndex = 45
        Me.chkSkidmarksEnabled.Text = "Enabled"
        Me.chkSkidmarksEnabled.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(3, 159)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 13)
        Me.Label8.TabIndex = 44
        Me.Label8.Text = "Skidmarks"
        '
        'chkWindParticles
        '
        Me.chkWindParticles.AutoSize = True
        Me.chkWindParticles.Location = New System.Drawing.Point(23, 298)
        Me.chkWindParticles.Name = "chkWindParticles"
        Me.chkWindParticles.Size = New System.Drawing.Size(66, 17)
        Me.chkWindParticles.TabIndex = 61
        Me.chkWindParticles.Text = "Particles"
        Me.chkWindParticles.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(3, 282)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(36, 13)
        Me.Label9.TabIndex = 60
        Me.Label9.Text = "Wind"
        '
        'chkWindGroundcover
        '
        Me.chkWindGroundcover.AutoSize = True
        Me.chkWindGroundcover.Location = New System.Drawing.Point(123, 298)
        Me.chkWindGroundcover.Name = "chkWindGroundcover"
        Me.chkWindGroundcover.Size = New System.Drawing.Size(88, 17)
        Me.chkWindGroundcover.TabIndex = 62
        Me.chkWindGroundcover.Text = "Groundcover"
        Me.chkWindGroundcover.UseVisualStyleBackColor = True
        '
        'chkParticlesEnabled
        '
        Me.chkParticlesEnabled.AutoSize = True
        Me.chkParticlesEnabled.Location = New System.Drawing.Point(23, 62)
        Me.chkParticlesEnabled.Name = "chkParticlesEnabled"
        Me.chkParticlesEnabled.Size = New System.Drawing.Size(65, 17)
        Me.chkParticlesEnabled.TabIndex = 4
        Me.chkParticlesEnabled.Text = "Enabled"
        Me.chkParticlesEnabled.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(3, 46)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 13)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "Particles"
        '
        'chkParticlesCollisions
        '
        Me.chkParticlesCollisions.AutoSize = True
        Me.chkParticlesCollisions.Location = New System.Drawing.Point(129, 62)
        Me.chkParticlesCollisions.Name = "chkParticlesCollisions"
        Me.chkParticlesCollisions.Size = New System.Drawing.Size(69, 17)
        Me.chkParticlesCollisions.TabIndex = 5
        Me.chkParticlesCollisions.Text = "Collisions"
        Me.chkParticlesCollisions.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(233, 64)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(30, 13)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Max:"
        '
        'udParticlesMax
        '
        Me.udParticlesMax.Location = New System.Drawing.Point(276, 60)
        Me.udParticlesMax.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.udParticlesMax.Name = "udParticlesMax"
        Me.udParticlesMax.Size = New System.Drawing.Size(60, 20)
        Me.udParticlesMax.TabIndex = 7
        '
        'udShadowsSize
        '
        Me.udShadowsSize.Location = New System.Drawing.Point(172, 224)
        Me.udShadowsSize.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.udShadowsSize.Name = "udShadowsSize"
        Me.udShadowsSize.Size = New System.Drawing.Size(60, 20)
        Me.udShadowsSize.TabIndex = 23
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(129, 229)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(30, 13)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "Size:"
        '
        'udShadowsMaskQuality
        '
        Me.udShadowsMaskQuality.Location = New System.Drawing.Point(348, 224)
        Me.udShadowsMaskQuality.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.udShadowsMaskQuality.Name = "udShadowsMaskQuality"
        Me.udShadowsMaskQuality.Size = New System.Drawing.Size(60, 20)
        Me.udShadowsMaskQuality.TabIndex = 25
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(264, 229)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(69, 13)
        Me.Label13.TabIndex = 24
        Me.Label13.Text = "Mask quality:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(3, 78)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(67, 13)
        Me.Label14.TabIndex = 34
        Me.Label14.Text = "Headlights"
        '
        'udHeadlightsHeadlightQuality
        '
        Me.udHeadlightsHeadlightQuality.Location = New System.Drawing.Point(79, 96)
        Me.udHeadlightsHeadlightQuality.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.udHeadlightsHeadlightQuality.Name = "udHeadlightsHeadlightQuality"
        Me.udHeadlightsHeadlightQuality.Size = New System.Drawing.Size(60, 20)
        Me.udHeadlightsHeadlightQuality.TabIndex = 36
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(20, 100)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(42, 13)
        Me.Label15.TabIndex = 35
        Me.Label15.Text = "Quality:"
        '
        'udGroundcoverLayers
        '
        Me.udGroundcoverLayers.Location = New System.Drawing.Point(166, 53)
        Me.udGroundcoverLayers.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.udGroundcoverLayers.Name = "udGroundcoverLayers"
        Me.udGroundcoverLayers.Size = New System.Drawing.Size(60, 20)
        Me.udGroundcoverLayers.TabIndex = 33
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(123, 57)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(41, 13)
        Me.Label16.TabIndex = 32
        Me.Label16.Text = "Layers:"
        '
        'udTreesVisibility
        '
        Me.udTreesVisibility.Location = New System.Drawing.Point(81, 214)
        Me.udTreesVisibility.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.udTreesVisibility.Name = "udTreesVisibility"
        Me.udTreesVisibility.Size = New System.Drawing.Size(60, 20)
        Me.udTreesVisibility.TabIndex = 48
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(20, 218)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(46, 13)
        Me.Label17.TabIndex = 47
        Me.Label17.Text = "Visibility:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(3, 195)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(39, 13)
        Me.Label18.TabIndex = 46
        Me.Label18.Text = "Trees"
        '
        'udTreesLow
        '
        Me.udTreesLow.Location = New System.Drawing.Point(195, 214)
        Me.udTreesLow.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.udTreesLow.Name = "udTreesLow"
        Me.udTreesLow.Size = New System.Drawing.Size(60, 20)
        Me.udTreesLow.TabIndex = 50
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(155, 218)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(30, 13)
        Me.Label19.TabIndex = 49
        Me.Label19.Text = "Low:"
        '
        'udTreesHigh
        '
        Me.udTreesHigh.Location = New System.Drawing.Point(315, 214)
        Me.udTreesHigh.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.udTreesHigh.Name = "udTreesHigh"
        Me.udTreesHigh.Size = New System.Drawing.Size(60, 20)
        Me.udTreesHigh.TabIndex = 52
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(271, 218)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(32, 13)
        Me.Label20.TabIndex = 51
        Me.Label20.Text = "High:"
        '
        'udVehiclesLODQuality
        '
        Me.udVehiclesLODQuality.Location = New System.Drawing.Point(279, 258)
        Me.udVehiclesLODQuality.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.udVehiclesLODQuality.Name = "udVehiclesLODQuality"
        Me.udVehiclesLODQuality.Size = New System.Drawing.Size(60, 20)
        Me.udVehiclesLODQuality.TabIndex = 59
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(207, 262)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(67, 13)
        Me.Label21.TabIndex = 58
        Me.Label21.Text = "LOD Quality:"
        '
        'udVehiclesCharacterQuality
        '
        Me.udVehiclesCharacterQuality.Location = New System.Drawing.Point(133, 258)
        Me.udVehiclesCharacterQuality.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.udVehiclesCharacterQuality.Name = "udVehiclesCharacterQuality"
        Me.udVehiclesCharacterQuality.Size = New System.Drawing.Size(60, 20)
        Me.udVehiclesCharacterQuality.TabIndex = 57
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(20, 262)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(89, 13)
        Me.Label22.TabIndex = 56
        Me.Label22.Text = "Character quality:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(3, 242)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(59, 13)
        Me.Label23.TabIndex = 55
        Me.Label23.Text = "Vehicles:"
        '
        'udReflectionsSize
        '
        Me.udReflectionsSize.Location = New System.Drawing.Point(348, 184)
        Me.udReflectionsSize.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.udReflectionsSize.Name = "udReflectionsSize"
        Me.udReflectionsSize.Size = New System.Drawing.Size(60, 20)
        Me.udReflectionsSize.TabIndex = 19
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(264, 188)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(30, 13)
        Me.Label24.TabIndex = 18
        Me.Label24.Text = "Size:"
        '
        'udReflectionsFaces
        '
        Me.udReflectionsFaces.Location = New System.Drawing.Point(172, 184)
        Me.udReflectionsFaces.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.udReflectionsFaces.Name = "udReflectionsFaces"
        Me.udReflectionsFaces.Size = New System.Drawing.Size(60, 20)
        Me.udReflectionsFaces.TabIndex = 17
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(129, 188)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(39, 13)
        Me.Label25.TabIndex = 16
        Me.Label25.Text = "Faces:"
        '
        'chkReflectionsForceBilinear
        '
        Me.chkReflectionsForceBilinear.AutoSize = True
        Me.chkReflectionsForceBilinear.Location = New System.Drawing.Point(23, 186)
        Me.chkReflectionsForceBilinear.Name = "chkReflectionsForceBilinear"
        Me.chkReflectionsForceBilinear.Size = New System.Drawing.Size(89, 17)
        Me.chkReflectionsForceBilinear.TabIndex = 15
        Me.chkReflectionsForceBilinear.Text = "Force bilinear"
        Me.chkReflectionsForceBilinear.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(3, 170)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(71, 13)
        Me.Label26.TabIndex = 14
        Me.Label26.Text = "Reflections"
        '
        'udMirrorsWidth
        '
        Me.udMirrorsWidth.Location = New System.Drawing.Point(264, 135)
        Me.udMirrorsWidth.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.udMirrorsWidth.Name = "udMirrorsWidth"
        Me.udMirrorsWidth.Size = New System.Drawing.Size(60, 20)
        Me.udMirrorsWidth.TabIndex = 41
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(221, 139)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(38, 13)
        Me.Label27.TabIndex = 40
        Me.Label27.Text = "Width:"
        '
        'chkMirrorsForceBilinear
        '
        Me.chkMirrorsForceBilinear.AutoSize = True
        Me.chkMirrorsForceBilinear.Location = New System.Drawing.Point(110, 137)
        Me.chkMirrorsForceBilinear.Name = "chkMirrorsForceBilinear"
        Me.chkMirrorsForceBilinear.Size = New System.Drawing.Size(89, 17)
        Me.chkMirrorsForceBilinear.TabIndex = 39
        Me.chkMirrorsForceBilinear.Text = "Force bilinear"
        Me.chkMirrorsForceBilinear.UseVisualStyleBackColor = True
        '
        'chkMirrorsEnabled
        '
        Me.chkMirrorsEnabled.AutoSize = True
        Me.chkMirrorsEnabled.Location = New System.Drawing.Point(23, 137)
        Me.chkMirrorsEnabled.Name = "chkMirrorsEnabled"
        Me.chkMirrorsEnabled.Size = New System.Drawing.Size(65, 17)
        Me.chkMirrorsEnabled.TabIndex = 38
        Me.chkMirrorsEnabled.Text = "Enabled"
        Me.chkMirrorsEnabled.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(3, 121)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(45, 13)
        Me.Label28.TabIndex = 37
        Me.Label28.Text = "Mirrors"
        '
        'udMirrorsHeight
        '
        Me.udMirrorsHeight.Location = New System.Drawing.Point(391, 135)
        Me.udMirrorsHeight.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.udMirrorsHeight.Name = "udMirrorsHeight"
        Me.udMirrorsHeight.Size = New System.Drawing.Size(60, 20)
        Me.udMirrorsHeight.TabIndex = 43
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(348, 139)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(41, 13)
        Me.Label29.TabIndex = 42
        Me.Label29.Text = "Height:"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(551, 347)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.chkDynamicAmbientOCCEnabled)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.chkPostProcessEnabled)
        Me.TabPage1.Controls.Add(Me.chkPostProcessBlur)
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.TabPage1.Controls.Add(Me.chkReflectionsForceBilinear)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.udReflectionsSize)
        Me.TabPage1.Controls.Add(Me.udReflectionsFaces)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.chkParticlesEnabled)
        Me.TabPage1.Controls.Add(Me.chkParticlesCollisions)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.udParticlesMax)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.chkPhysicsEnvironmentalDamage)
        Me.TabPage1.Controls.Add(Me.chkPhysicsVehicleDamage)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.chkTrackReflectionsEnabled)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.chkShadowsEnabled)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.udShadowsSize)
        Me.TabPage1.Controls.Add(Me.udShadowsMaskQuality)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(543, 321)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Effects"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.udTreesLODQuality)
        Me.TabPage2.Controls.Add(Me.Label30)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.chkWindGroundcover)
        Me.TabPage2.Controls.Add(Me.udVehiclesLODQuality)
        Me.TabPage2.Controls.Add(Me.chkWindParticles)
        Me.TabPage2.Controls.Add(Me.udMirrorsHeight)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.chkCrowdEnabled)
        Me.TabPage2.Controls.Add(Me.udVehiclesCharacterQuality)
        Me.TabPage2.Controls.Add(Me.Label29)
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.udMirrorsWidth)
        Me.TabPage2.Controls.Add(Me.udTreesHigh)
        Me.TabPage2.Controls.Add(Me.chkGroundCoverEnabled)
        Me.TabPage2.Controls.Add(Me.Label20)
        Me.TabPage2.Controls.Add(Me.Label27)
        Me.TabPage2.Controls.Add(Me.udTreesLow)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.chkMirrorsForceBilinear)
        Me.TabPage2.Controls.Add(Me.udTreesVisibility)
        Me.TabPage2.Controls.Add(Me.udGroundcoverLayers)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.chkMirrorsEnabled)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.Label28)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.udHeadlightsHeadlightQuality)
        Me.TabPage2.Controls.Add(Me.chkSkidmarksEnabled)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(543, 321)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Object Detail"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'udTreesLODQuality
        '
        Me.udTreesLODQuality.Location = New System.Drawing.Point(469, 214)
        Me.udTreesLODQuality.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.udTreesLODQuality.Name = "udTreesLODQuality"
        Me.udTreesLODQuality.Size = New System.Drawing.Size(60, 20)
        Me.udTreesLODQuality.TabIndex = 54
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(397, 218)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(67, 13)
        Me.Label30.TabIndex = 53
        Me.Label30.Text = "LOD Quality:"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(45, 376)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(314, 13)
        Me.Label31.TabIndex = 28
        Me.Label31.Text = "Changes to these settings could result in unpredictable behaviour"
        '
        'frmAdvancedProfileSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(575, 406)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAdvancedProfileSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Advanced"
        CType(Me.udParticlesMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udShadowsSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udShadowsMaskQuality, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udHeadlightsHeadlightQuality, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udGroundcoverLayers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udTreesVisibility, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udTreesLow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udTreesHigh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udVehiclesLODQuality, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udVehiclesCharacterQuality, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udReflectionsSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udReflectionsFaces, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udMirrorsWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udMirrorsHeight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.udTreesLODQuality, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkPostProcessEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents chkPostProcessBlur As System.Windows.Forms.CheckBox
    Friend WithEvents chkShadowsEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkCrowdEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkGroundCoverEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkDynamicAmbientOCCEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkTrackReflectionsEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkPhysicsEnvironmentalDamage As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkPhysicsVehicleDamage As System.Windows.Forms.CheckBox
    Friend WithEvents chkSkidmarksEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkWindParticles As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chkWindGroundcover As System.Windows.Forms.CheckBox
    Friend WithEvents chkParticlesEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents chkParticlesCollisions As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents udParticlesMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents udShadowsSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents udShadowsMaskQuality As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents udHeadlightsHeadlightQuality As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents udGroundcoverLayers As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents udTreesVisibility As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents udTreesLow As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents udTreesHigh As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents udVehiclesLODQuality As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents udVehiclesCharacterQuality As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents udReflectionsSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents udReflectionsFaces As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents chkReflectionsForceBilinear As System.Windows.Forms.CheckBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents udMirrorsWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents chkMirrorsForceBilinear As System.Windows.Forms.CheckBox
    Friend WithEvents chkMirrorsEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents udMirrorsHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents udTreesLODQuality As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
End Class
