' Holds the reflection settings: a face count, a bilinear-filtering flag and a size, with no
' on/off flag. They map to attributes of a "reflections" element and to registry values with the
' "Reflections_" prefix, and CopyFrom copies all three fields from another instance.
Namespace Profile
Public Class clsReflections
    Inherits clsProfileBase

    Private m_Faces As Integer = 0
    Private m_ForceBilinear As Boolean = False
    Private m_Size As Integer = 0

    Public Overrides Sub Load(ByVal xmlDOM As Xml.XmlDocument)
        Dim el As Xml.XmlElement = GetElement(xmlDOM, "reflections")
        ' If the element or an attribute is missing, each field resets to 0 or False instead of
        ' keeping its current value; the registry Load keeps the current values when rootKey is
        ' Nothing.
        m_Faces = GetAttribute(el, "faces", 0)
        m_ForceBilinear = GetAttribute(el, "forceBilinear", False)
        m_Size = GetAttribute(el, "size", 0)
    End Sub

    Public Overrides Sub Save(ByVal xmlDOM As Xml.XmlDocument)
        ' The element is created under the root on the first save, so the three attributes always
        ' have an element to be written to.
        Dim el As Xml.XmlElement = GetElement(xmlDOM, "reflections", True)
        SetAttribute(xmlDOM, el, "faces", m_Faces)
        SetAttribute(xmlDOM, el, "forceBilinear", m_ForceBilinear)
        SetAttribute(xmlDOM, el, "size", m_Size)
    End Sub

    Public Overrides Sub Load(ByVal rootKey As Microsoft.Win32.RegistryKey)
        m_Faces = GetRegistryValue(rootKey, "Faces", m_Faces)
        m_ForceBilinear = GetRegistryValue(rootKey, "ForceBilinear", m_ForceBilinear)
        m_Size = GetRegistryValue(rootKey, "Size", m_Size)
    End Sub

    Public Overrides Sub Save(ByVal rootKey As Microsoft.Win32.RegistryKey)
        SetRegistryValue(rootKey, "Faces", m_Faces)
        SetRegistryValue(rootKey, "ForceBilinear", m_ForceBilinear)
        SetRegistryValue(rootKey, "Size", m_Size)
    End Sub

    Public Sub CopyFrom(ByVal sourceReflections As clsReflections)
        m_Faces = sourceReflections.Faces
        m_ForceBilinear = sourceReflections.ForceBilinear
        m_Size = sourceReflections.Size
    End Sub

    Public Property Faces() As Integer
        Get
            Return m_Faces
        End Get
        Set(ByVal value As Integer)
            m_Faces = value
        End Set
    End Property

    Public Property ForceBilinear() As Boolean
        Get
            Return m_ForceBilinear
        End Get
        Set(ByVal value As Boolean)
            m_ForceBilinear = value
        End Set
    End Property

    Public Property Size() As Integer
        Get
            Return m_Size
        End Get
        Set(ByVal value As Integer)
            m_Size = value
        End Set
    End Property

End Class
End Namespace
