' Groups fifteen settings objects, one per rendering or simulation area, and sends each load, save
' and copy call to all of them in the same fixed order. The XML overloads pass the whole document,
' so every component finds its own element under the root. The registry overloads work inside an
' "Advanced" subkey of the key they are given. The component objects are created once in the
' constructor and never replaced, so callers may keep the references returned by the read-only
' properties across loads and copies.
Namespace Profile
Public Class clsProfileAdvanced

    ''' <summary>
    ''' Every field is assigned only in the constructor; afterwards only the contents of these
    ''' objects change, so none of them is Nothing.
    ''' </summary>
    Private m_Crowd As clsCrowd
    Private m_DynamicAmbientOCC As clsDynamicAmbientOCC
    Private m_Groundcover As clsGroundcover
    Private m_Headlights As clsHeadlights
    Private m_Mirrors As clsMirrors
    Private m_Particles As clsParticles
    Private m_Physics As clsPhysics
    Private m_PostProcess As clsPostProcess
    Private m_Reflections As clsReflections
    Private m_Shadows As clsShadows
    Private m_Skidmarks As clsSkidmarks
    Private m_TrackReflections As clsTrackReflections
    Private m_Trees As clsTrees
    Private m_Vehicles As clsVehicles
    Private m_Wind As clsWind

    ''' <summary>
    ''' Creating every component up front lets Load, Save and CopyFrom call into them without
    ''' Nothing checks; each one starts with its own field defaults until something is loaded.
    ''' </summary>
    Public Sub New()
        m_Crowd = New clsCrowd
        m_DynamicAmbientOCC = New clsDynamicAmbientOCC
        m_Groundcover = New clsGroundcover
        m_Headlights = New clsHeadlights
        m_Mirrors = New clsMirrors
        m_Particles = New clsParticles
        m_Physics = New clsPhysics
        m_PostProcess = New clsPostProcess
        m_Reflections = New clsReflections
        m_Shadows = New clsShadows
        m_Skidmarks = New clsSkidmarks
        m_TrackReflections = New clsTrackReflections
        m_Trees = New clsTrees
        m_Vehicles = New clsVehicles
        m_Wind = New clsWind
    End Sub

    ''' <summary>
    ''' Each component looks up its own child of the document root, so the order of these calls does
    ''' not affect what is read; each component's Load decides what an absent element means
    ''' (clsTrees, for example, resets its values to 0).
    ''' </summary>
    Public Sub Load(ByVal xmlDOM As Xml.XmlDocument)
        m_Crowd.Load(xmlDOM)
        m_DynamicAmbientOCC.Load(xmlDOM)
        m_Groundcover.Load(xmlDOM)
        m_Headlights.Load(xmlDOM)
        m_Mirrors.Load(xmlDOM)
        m_Particles.Load(xmlDOM)
        m_Physics.Load(xmlDOM)
        m_PostProcess.Load(xmlDOM)
        m_Reflections.Load(xmlDOM)
        m_Shadows.Load(xmlDOM)
        m_Skidmarks.Load(xmlDOM)
        m_TrackReflections.Load(xmlDOM)
        m_Trees.Load(xmlDOM)
        m_Vehicles.Load(xmlDOM)
        m_Wind.Load(xmlDOM)
    End Sub

    Public Sub Load(ByVal rootKey As Microsoft.Win32.RegistryKey)
        ' OpenSubKey with one argument opens the subkey read-only and returns Nothing when it does
        ' not exist, which selects the fallback branch below.
        Dim advKey As Microsoft.Win32.RegistryKey = rootKey.OpenSubKey("Advanced")
        If (advKey Is Nothing = False) Then
            m_Crowd.Load(advKey)
            m_DynamicAmbientOCC.Load(advKey)
            m_Groundcover.Load(advKey)
            m_Headlights.Load(advKey)
            m_Mirrors.Load(advKey)
            m_Particles.Load(advKey)
            m_Physics.Load(advKey)
            m_PostProcess.Load(advKey)
            m_Reflections.Load(advKey)
            m_Shadows.Load(advKey)
            m_Skidmarks.Load(advKey)
            m_TrackReflections.Load(advKey)
            m_Trees.Load(advKey)
            m_Vehicles.Load(advKey)
            m_Wind.Load(advKey)
            ' Closes only the handle this method opened; rootKey stays with the caller.
            advKey.Close()
        Else
            ' With no "Advanced" subkey, the values come from the default profile's advanced
            ' settings instead; if there is no default profile, every component keeps its current
            ' values.
            If (DefaultProfile Is Nothing = False) Then
                Me.CopyFrom(DefaultProfile.Advanced)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Components whose Save appends a missing element, as the shown ones do, add their elements to
    ''' a fresh document in this call order.
    ''' </summary>
    Public Sub Save(ByVal xmlDOM As Xml.XmlDocument)
        m_Crowd.Save(xmlDOM)
        m_DynamicAmbientOCC.Save(xmlDOM)
        m_Groundcover.Save(xmlDOM)
        m_Headlights.Save(xmlDOM)
        m_Mirrors.Save(xmlDOM)
        m_Particles.Save(xmlDOM)
        m_Physics.Save(xmlDOM)
        m_PostProcess.Save(xmlDOM)
        m_Reflections.Save(xmlDOM)
        m_Shadows.Save(xmlDOM)
        m_Skidmarks.Save(xmlDOM)
        m_TrackReflections.Save(xmlDOM)
        m_Trees.Save(xmlDOM)
        m_Vehicles.Save(xmlDOM)
        m_Wind.Save(xmlDOM)
    End Sub

    Public Sub Save(ByVal rootKey As Microsoft.Win32.RegistryKey)
        If (rootKey Is Nothing = False) Then
            ' CreateSubKey opens the subkey for writing and creates it on the first save, so a
            ' later registry Load finds it and does not fall back to the default profile.
            Dim advKey As Microsoft.Win32.RegistryKey = rootKey.CreateSubKey("Advanced")
            m_Crowd.Save(advKey)
            m_DynamicAmbientOCC.Save(advKey)
            m_Groundcover.Save(advKey)
            m_Headlights.Save(advKey)
            m_Mirrors.Save(advKey)
            m_Particles.Save(advKey)
            m_Physics.Save(advKey)
            m_PostProcess.Save(advKey)
            m_Reflections.Save(advKey)
            m_Shadows.Save(advKey)
            m_Skidmarks.Save(advKey)
            m_TrackReflections.Save(advKey)
            m_Trees.Save(advKey)
            m_Vehicles.Save(advKey)
            m_Wind.Save(advKey)
            advKey.Close()
        End If
    End Sub

    ''' <summary>
    ''' Copies values component by component into this profile's existing objects instead of taking
    ''' the source's objects, so the two profiles stay independent afterwards; a Nothing source
    ''' leaves everything unchanged.
    ''' </summary>
    Public Sub CopyFrom(ByVal sourceProfileAdvanced As clsProfileAdvanced)
        If (sourceProfileAdvanced Is Nothing = False) Then
            m_Crowd.CopyFrom(sourceProfileAdvanced.Crowd)
            m_DynamicAmbientOCC.CopyFrom(sourceProfileAdvanced.DynamicAmbientOCC)
            m_Groundcover.CopyFrom(sourceProfileAdvanced.Groundcover)
            m_Headlights.CopyFrom(sourceProfileAdvanced.Headlights)
            m_Mirrors.CopyFrom(sourceProfileAdvanced.Mirrors)
            m_Particles.CopyFrom(sourceProfileAdvanced.Particles)
            m_Physics.CopyFrom(sourceProfileAdvanced.Physics)
            m_PostProcess.CopyFrom(sourceProfileAdvanced.PostProcess)
            m_Reflections.CopyFrom(sourceProfileAdvanced.Reflections)
            m_Shadows.CopyFrom(sourceProfileAdvanced.Shadows)
            m_Skidmarks.CopyFrom(sourceProfileAdvanced.Skidmarks)
            m_TrackReflections.CopyFrom(sourceProfileAdvanced.TrackReflections)
            m_Trees.CopyFrom(sourceProfileAdvanced.Trees)
            m_Vehicles.CopyFrom(sourceProfileAdvanced.Vehicles)
            m_Wind.CopyFrom(sourceProfileAdvanced.Wind)
        End If
    End Sub

    ''' <summary>
    ''' Returns the live component, so setting its properties changes this profile directly.
    ''' </summary>
    Public ReadOnly Property Crowd() As clsCrowd
        Get
            Return m_Crowd
        End Get
    End Property

    Public ReadOnly Property DynamicAmbientOCC() As clsDynamicAmbientOCC
        Get
            Return m_DynamicAmbientOCC
        End Get
    End Property

    Public ReadOnly Property Groundcover() As clsGroundcover
        Get
            Return m_Groundcover
        End Get
    End Property

    Public ReadOnly Property Headlights() As clsHeadlights
        Get
            Return m_Headlights
        End Get
    End Property

    Public ReadOnly Property Mirrors() As clsMirrors
        Get
            Return m_Mirrors
        End Get
    End Property


    Public ReadOnly Property Particles() As clsParticles
        Get
            Return m_Particles
        End Get
    End Property

    Public ReadOnly Property Physics() As clsPhysics
        Get
            Return m_Physics
        End Get
    End Property

    Public ReadOnly Property PostProcess() As clsPostProcess
        Get
            Return m_PostProcess
        End Get
    End Property

    Public ReadOnly Property Reflections() As clsReflections
        Get
            Return m_Reflections
        End Get
    End Property

    Public ReadOnly Property [Shadows]() As clsShadows
        Get
            Return m_Shadows
        End Get
    End Property

    Public ReadOnly Property Skidmarks() As clsSkidmarks
        Get
            Return m_Skidmarks
        End Get
    End Property

    Public ReadOnly Property TrackReflections() As clsTrackReflections
        Get
            Return m_TrackReflections
        End Get
    End Property

    Public ReadOnly Property Trees() As clsTrees
        Get
            Return m_Trees
        End Get
    End Property

    Public ReadOnly Property Vehicles() As clsVehicles
        Get
            Return m_Vehicles
        End Get
    End Property

    Public ReadOnly Property Wind() As clsWind
        Get
            Return m_Wind
        End Get
    End Property

End Class
End Namespace
