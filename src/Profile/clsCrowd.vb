' Maps the profile's crowd section to XML: Load and Save each fetch the "crowd" element, passing
' False when loading and True when saving as GetElement's last argument, then hand that element to
' the base class.
Option Explicit On 
Option Strict On

Imports System.Xml
Imports Microsoft.Win32

Namespace Profile

  Public Class clsCrowd
        Inherits clsProfileBaseEnabled

        Public Overrides Sub Load(ByVal xmlDOM As XmlDocument)
            Dim xmlElement As XmlElement

            xmlElement = GetElement(xmlDOM, "crowd", False)

            MyBase.Load(xmlElement)

        End Sub

        Public Overrides Sub Save(ByVal xmlDOM As XmlDocument)
            Dim xmlElement As XmlElement

            xmlElement = GetElement(xmlDOM, "crowd", True)

            MyBase.Save(xmlElement)

        End Sub

    End Class

End Namespace
