' Holds a single headlight quality number and copies it between the "headlights" XML element's
' headlightQuality attribute, the HeadlightQuality registry value and another instance. None of
' the overrides call the base class, so only this one integer travels through each path.
Option Explicit On 
Option Strict On

Imports System.Xml
Imports Microsoft.Win32

Namespace Profile

  Public Class clsHeadlights
        Inherits clsProfileBase

        Private m_HeadlightQuality As Integer = 0

        Public Overrides Sub Load(ByVal xmlDOM As XmlDocument)
            Dim xmlElement As XmlElement

            xmlElement = GetElement(xmlDOM, "headlights", False)
            m_HeadlightQuality = GetAttribute(xmlElement, "headlightQuality", 0)

        End Sub

        Public Overrides Sub Save(ByVal xmlDOM As XmlDocument)
            Dim xmlElement As XmlElement

            xmlElement = GetElement(xmlDOM, "headlights", True)
            SetAttribute(xmlDOM, xmlElement, "headlightQuality", m_HeadlightQuality)

        End Sub

        Public Overrides Sub Load(ByVal rootKey As RegistryKey)

            ' The current field value is the registry read's default, so an XML load followed by a
            ' registry load passes the XML result in as that default.
            m_HeadlightQuality = GetRegistryValue(rootKey, "HeadlightQuality", m_HeadlightQuality)

        End Sub

        Public Overrides Sub Save(ByVal rootKey As RegistryKey)

            SetRegistryValue(rootKey, "HeadlightQuality", m_HeadlightQuality)

        End Sub

        Public Overloads Sub CopyFrom(ByVal sourceHeadLights As clsHeadlights)
            ' Copies only the quality; no base CopyFrom call follows.
            m_HeadlightQuality = sourceHeadLights.HeadlightQuality
        End Sub

        Public Property HeadlightQuality() As Integer
            Get
                Return m_HeadlightQuality
            End Get
            Set(ByVal value As Integer)
                m_HeadlightQuality = value
            End Set
        End Property

    End Class

End Namespace
