' Holds two integer vehicle settings, character quality and LOD quality, with no Enabled flag.
' They are kept on a "vehicles" element or in the registry values "Vehicles_CharacterQuality" and
' "Vehicles_LODQuality", and CopyFrom copies both from another instance.
Namespace Profile
Public Class clsVehicles
    Inherits clsProfileBase

    Private m_CharacterQuality As Integer = 0
    Private m_LODQuality As Integer = 0

    Public Overrides Sub Load(ByVal xmlDOM As Xml.XmlDocument)
        Dim el As Xml.XmlElement = GetElement(xmlDOM, "vehicles")
        ' A missing element or a non-numeric attribute sets the field to 0 and discards its
        ' previous value.
        m_CharacterQuality = GetAttribute(el, "characterQuality", 0)
        m_LODQuality = GetAttribute(el, "lodQuality", 0)
    End Sub

    Public Overrides Sub Save(ByVal xmlDOM As Xml.XmlDocument)
        ' Creates the element under the root on the first save into a document that does not have
        ' one.
        Dim el As Xml.XmlElement = GetElement(xmlDOM, "vehicles", True)
        SetAttribute(xmlDOM, el, "characterQuality", m_CharacterQuality)
        SetAttribute(xmlDOM, el, "lodQuality", m_LODQuality)
    End Sub

    Public Overrides Sub Load(ByVal rootKey As Microsoft.Win32.RegistryKey)
        ' The current value is passed as the fallback, so it is kept when rootKey is Nothing.
        m_CharacterQuality = GetRegistryValue(rootKey, "CharacterQuality", m_CharacterQuality)
        m_LODQuality = GetRegistryValue(rootKey, "LODQuality", m_LODQuality)
    End Sub

    Public Overrides Sub Save(ByVal rootKey As Microsoft.Win32.RegistryKey)
        SetRegistryValue(rootKey, "CharacterQuality", m_CharacterQuality)
        SetRegistryValue(rootKey, "LODQuality", m_LODQuality)
    End Sub

    Public Sub CopyFrom(ByVal sourceVehicles As clsVehicles)
        With sourceVehicles
            m_CharacterQuality = .CharacterQuality
            m_LODQuality = .LODQuality
        End With
    End Sub

    Public Property CharacterQuality() As Integer
        Get
            Return m_CharacterQuality
        End Get
        Set(ByVal value As Integer)
            m_CharacterQuality = value
        End Set
    End Property

    Public Property LODQuality() As Integer
        Get
            Return m_LODQuality
        End Get
        Set(ByVal value As Integer)
            m_LODQuality = value
        End Set
    End Property

End Class
End Namespace
