' Adds a groundcover layer count to the enabled base settings and moves it between the
' "groundcover" XML element, a registry key and another instance. Each Load, Save and CopyFrom
' handles Layers first and then defers to the matching base method, so base values follow the
' layer count on every path.
Option Explicit On 
Option Strict On

Imports System.Xml
Imports Microsoft.Win32

Namespace Profile

  Public Class clsGroundcover
        Inherits clsProfileBaseEnabled

        Private m_Layers As Integer = 0

        Public Overrides Sub Load(ByVal xmlDOM As XmlDocument)
            Dim xmlElement As XmlElement

            xmlElement = GetElement(xmlDOM, "groundcover", False)
            ' The XML attribute is lower-case "layers" while the registry value is "Layers", so
            ' renaming one does not rename the other.
            m_Layers = GetAttribute(xmlElement, "layers", 0)

            MyBase.Load(xmlElement)

        End Sub

        Public Overrides Sub Save(ByVal xmlDOM As XmlDocument)
            Dim xmlElement As XmlElement

            xmlElement = GetElement(xmlDOM, "groundcover", True)
            SetAttribute(xmlDOM, xmlElement, "layers", m_Layers)


            MyBase.Save(xmlElement)

        End Sub

        Public Overrides Sub Load(ByVal rootKey As RegistryKey)

            ' The registry read gets the current m_Layers as its default, whereas the XML read
            ' passes a literal 0.
            m_Layers = GetRegistryValue(rootKey, "Layers", m_Layers)

            MyBase.Load(rootKey)

        End Sub

        Public Overrides Sub Save(ByVal rootKey As RegistryKey)

            SetRegistryValue(rootKey, "Layers", m_Layers)

            MyBase.Save(rootKey)

        End Sub

        Public Overloads Sub CopyFrom(ByVal sourceGroundCover As clsGroundcover)
            m_Layers = sourceGroundCover.Layers

            MyBase.CopyFrom(sourceGroundCover)

        End Sub

        Public Property Layers() As Integer
            Get
                Return m_Layers
            End Get
            Set(ByVal value As Integer)
                m_Layers = value
            End Set
        End Property

    End Class

End Namespace
