' Holds the post-processing settings: a blur flag plus the Enabled flag from the base class. They
' are stored as attributes of a "postprocess" element under the XML root, or as registry values
' with the "PostProcess_" prefix. Each override handles blur first and then passes the element or
' key to the base class for Enabled.
Namespace Profile
Public Class clsPostProcess
    Inherits clsProfileBaseEnabled

    Private m_Blur As Boolean = False

    Public Overrides Sub Load(ByVal xmlDOM As Xml.XmlDocument)
        Dim el As Xml.XmlElement = GetElement(xmlDOM, "postprocess")
        ' A missing element or an attribute that cannot be converted gives False here, not the
        ' current value.
        m_Blur = GetAttribute(el, "blur", False)
        MyBase.Load(el)
    End Sub

    Public Overrides Sub Save(ByVal xmlDOM As Xml.XmlDocument)
        Dim el As Xml.XmlElement = GetElement(xmlDOM, "postprocess", True)
        SetAttribute(xmlDOM, el, "blur", m_Blur)
        MyBase.Save(el)
    End Sub

    Public Overloads Overrides Sub Load(ByVal rootKey As Microsoft.Win32.RegistryKey)
        m_Blur = GetRegistryValue(rootKey, "Blur", m_Blur)
        MyBase.Load(rootKey)
    End Sub

    Public Overloads Overrides Sub Save(ByVal rootKey As Microsoft.Win32.RegistryKey)
        SetRegistryValue(rootKey, "Blur", m_Blur)
        MyBase.Save(rootKey)
    End Sub

    Public Overloads Sub CopyFrom(ByVal sourcePostProcess As clsPostProcess)
        m_Blur = sourcePostProcess.Blur
        MyBase.CopyFrom(sourcePostProcess)
    End Sub

    Public Property Blur() As Boolean
        Get
            Return m_Blur
        End Get
        Set(ByVal value As Boolean)
            m_Blur = value
        End Set
    End Property

End Class
End Namespace
