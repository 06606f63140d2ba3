' Holds the shadow size and mask quality plus the inherited Enabled flag, kept on a "shadows"
' element or in the registry. In each operation the base class handles Enabled after the two
' integers.
Namespace Profile
Public Class clsShadows
    Inherits clsProfileBaseEnabled

    Private m_Size As Integer = 0
    Private m_MaskQuality As Integer = 0

    Public Overrides Sub Load(ByVal xmlDOM As Xml.XmlDocument)
        Dim el As Xml.XmlElement = GetElement(xmlDOM, "shadows")
        m_Size = GetAttribute(el, "size", 0)
        m_MaskQuality = GetAttribute(el, "maskQuality", 0)
        ' This call runs even when the element is missing; the base class then leaves Enabled as
        ' it was.
        MyBase.Load(el)
    End Sub

    Public Overrides Sub Save(ByVal xmlDOM As Xml.XmlDocument)
        Dim el As Xml.XmlElement = GetElement(xmlDOM, "shadows", True)
        SetAttribute(xmlDOM, el, "size", m_Size)
        SetAttribute(xmlDOM, el, "maskQuality", m_MaskQuality)
        MyBase.Save(el)
    End Sub

    Public Overloads Overrides Sub Load(ByVal rootKey As Microsoft.Win32.RegistryKey)
        ' These names already include "Shadows_" and CategoryName adds it again, so the stored
        ' names are "Shadows_Shadows_Size" and "Shadows_Shadows_MaskQuality", while Enabled is
        ' stored as "Shadows_Enabled".
        m_Size = GetRegistryValue(rootKey, "Shadows_Size", m_Size)
        m_MaskQuality = GetRegistryValue(rootKey, "Shadows_MaskQuality", m_MaskQuality)
        MyBase.Load(rootKey)
    End Sub

    Public Overloads Overrides Sub Save(ByVal rootKey As Microsoft.Win32.RegistryKey)
        SetRegistryValue(rootKey, "Shadows_Size", m_Size)
        SetRegistryValue(rootKey, "Shadows_MaskQuality", m_MaskQuality)
        MyBase.Save(rootKey)
    End Sub

    ''' <summary>
    ''' Copies both integers, then copies the Enabled flag through the base overload.
    ''' </summary>
    Public Overloads Sub CopyFrom(ByVal sourceShadows As clsShadows)
        m_Size = sourceShadows.Size
        m_MaskQuality = sourceShadows.MaskQuality
        MyBase.CopyFrom(sourceShadows)
    End Sub

    Public Property Size() As Integer
        Get
            Return m_Size
        End Get
        Set(ByVal value As Integer)
            m_Size = value
        End Set
    End Property

    Public Property MaskQuality() As Integer
        Get
            Return m_MaskQuality
        End Get
        Set(ByVal value As Integer)
            m_MaskQuality = value
        End Set
    End Property

End Class
End Namespace
