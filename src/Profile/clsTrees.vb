' Holds four integer tree settings (visibility, low, high and LOD quality) and has no Enabled
' flag. They are read from and written to attributes of a "trees" element, or registry values with
' the "Trees_" prefix, and CopyFrom copies all four from another instance.
Namespace Profile
Public Class clsTrees
    Inherits clsProfileBase

    Private m_Visibility As Integer = 0
    Private m_Low As Integer = 0
    Private m_High As Integer = 0
    Private m_LODQuality As Integer = 0

    Public Overrides Sub Load(ByVal xmlDOM As Xml.XmlDocument)
        Dim el As Xml.XmlElement = GetElement(xmlDOM, "trees")
        ' Attribute text that IsNumeric rejects, such as the empty string of a missing attribute,
        ' gives 0; "250" gives 250.
        m_Visibility = GetAttribute(el, "visibility", 0)
        m_Low = GetAttribute(el, "low", 0)
        m_High = GetAttribute(el, "high", 0)
        m_LODQuality = GetAttribute(el, "lodQuality", 0)
    End Sub

    Public Overrides Sub Save(ByVal xmlDOM As Xml.XmlDocument)
        Dim el As Xml.XmlElement = GetElement(xmlDOM, "trees", True)
        ' Uses the Integer SetAttribute overload, so each value is written as a decimal string,
        ' which the Integer GetAttribute reads back.
        Me.SetAttribute(xmlDOM, el, "visibility", m_Visibility)
        Me.SetAttribute(xmlDOM, el, "low", m_Low)
        Me.SetAttribute(xmlDOM, el, "high", m_High)
        Me.SetAttribute(xmlDOM, el, "lodQuality", m_LODQuality)
    End Sub

    Public Overrides Sub Load(ByVal rootKey As Microsoft.Win32.RegistryKey)
        ' The stored value names become "Trees_Visibility", "Trees_Low", "Trees_High" and
        ' "Trees_LODQuality"; Save writes integers under the same names.
        m_Visibility = GetRegistryValue(rootKey, "Visibility", m_Visibility)
        m_Low = GetRegistryValue(rootKey, "Low", m_Low)
        m_High = GetRegistryValue(rootKey, "High", m_High)
        m_LODQuality = GetRegistryValue(rootKey, "LODQuality", m_LODQuality)
    End Sub

    Public Overrides Sub Save(ByVal rootKey As Microsoft.Win32.RegistryKey)
        SetRegistryValue(rootKey, "Visibility", m_Visibility)
        SetRegistryValue(rootKey, "Low", m_Low)
        SetRegistryValue(rootKey, "High", m_High)
        SetRegistryValue(rootKey, "LODQuality", m_LODQuality)
    End Sub

    Public Sub CopyFrom(ByVal sourceTrees As clsTrees)
        With sourceTrees
            m_Visibility = .Visibility
            m_Low = .Low
            m_High = .High
            m_LODQuality = .LODQuality
        End With
    End Sub

    Public Property Visibility() As Integer
        Get
            Return m_Visibility
        End Get
        Set(ByVal value As Integer)
            m_Visibility = value
        End Set
    End Property

    Public Property Low() As Integer
        Get
            Return m_Low
        End Get
        Set(ByVal value As Integer)
            m_Low = value
        End Set
    End Property

    Public Property High() As Integer
        Get
            Return m_High
        End Get
        Set(ByVal value As Integer)
            m_High = value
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
