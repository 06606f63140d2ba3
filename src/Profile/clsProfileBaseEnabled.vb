' Adds an Enabled flag to settings categories that can be switched on or off. The flag is stored
' as an "enabled" attribute on the category's element or as a "<category>_Enabled" registry value.
' Derived classes call these members after handling their own fields.
Namespace Profile
Public MustInherit Class clsProfileBaseEnabled
    Inherits clsProfileBase

    Private m_Enabled As Boolean = False

    Protected Overloads Sub Save(ByVal parentElement As Xml.XmlElement)
        If (parentElement Is Nothing = False) Then
            parentElement.SetAttribute("enabled", IIf(m_Enabled, "true", "false").ToString)
        End If
    End Sub

    Protected Overloads Sub Load(ByVal parentElement As Xml.XmlElement)
        ' Any value other than "true" in any letter case, including a missing attribute, gives
        ' False; a Nothing element leaves the flag unchanged.
        If (parentElement Is Nothing = False) Then m_Enabled = (parentElement.GetAttribute("enabled").ToLower = "true")
    End Sub

    Public Overloads Overrides Sub Load(ByVal rootKey As Microsoft.Win32.RegistryKey)
        m_Enabled = GetRegistryValue(rootKey, "Enabled", m_Enabled)
    End Sub

    Public Overloads Overrides Sub Save(ByVal rootKey As Microsoft.Win32.RegistryKey)
        SetRegistryValue(rootKey, "Enabled", m_Enabled)
    End Sub

    Public Overloads Sub CopyFrom(ByVal source As clsProfileBaseEnabled)
        m_Enabled = source.Enabled
    End Sub

    Public Property Enabled() As Boolean
        Get
            Return m_Enabled
        End Get
        Set(ByVal value As Boolean)
            m_Enabled = value
        End Set
    End Property
End Class
End Namespace
