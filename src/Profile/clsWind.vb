' Holds two wind flags, one for particles and one for groundcover. They are stored as the
' "particles" and "groundcover" attributes of a "wind" element, or as the "Wind_Particles" and
' "Wind_GroundCover" registry values, and CopyFrom copies both flags from another instance.
Namespace Profile
Public Class clsWind
    Inherits clsProfileBase

    Private m_Particles As Boolean = False
    Private m_GroundCover As Boolean = False

    Public Overrides Sub Load(ByVal xmlDOM As Xml.XmlDocument)
        Dim el As Xml.XmlElement = GetElement(xmlDOM, "wind")
        m_Particles = GetAttribute(el, "particles", False)
        ' XML attribute names are case-sensitive, so only the all-lowercase "groundcover" is read,
        ' which matches what Save writes.
        m_GroundCover = GetAttribute(el, "groundcover", False)
    End Sub

    Public Overrides Sub Save(ByVal xmlDOM As Xml.XmlDocument)
        Dim el As Xml.XmlElement = GetElement(xmlDOM, "wind", True)
        ' The flags are written as "true" or "false" strings, which CBool reads back on load.
        SetAttribute(xmlDOM, el, "particles", Me.m_Particles)
        SetAttribute(xmlDOM, el, "groundcover", Me.m_GroundCover)
    End Sub

    Public Overrides Sub Load(ByVal rootKey As Microsoft.Win32.RegistryKey)
        ' A missing registry value reads as False.
        m_Particles = GetRegistryValue(rootKey, "Particles", m_Particles)
        m_GroundCover = GetRegistryValue(rootKey, "GroundCover", m_GroundCover)
    End Sub

    Public Overrides Sub Save(ByVal rootKey As Microsoft.Win32.RegistryKey)
        SetRegistryValue(rootKey, "Particles", m_Particles)
        SetRegistryValue(rootKey, "GroundCover", m_GroundCover)
    End Sub

    Public Sub CopyFrom(ByVal sourceWind As clsWind)
        With sourceWind
            m_Particles = .Particles
            m_GroundCover = .GroundCover
        End With
    End Sub

    Public Property Particles() As Boolean
        Get
            Return m_Particles
        End Get
        Set(ByVal value As Boolean)
            m_Particles = value
        End Set
    End Property

    Public Property GroundCover() As Boolean
        Get
            Return m_GroundCover
        End Get
        Set(ByVal value As Boolean)
            m_GroundCover = value
        End Set
    End Property

End Class
End Namespace
