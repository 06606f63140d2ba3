' Handles the dynamic_ambient_occ section the same way: both overrides resolve that element
' through GetElement (False on load, True on save) and pass it to the base class, adding no
' settings of their own.
Option Explicit On 
Option Strict On

Imports System.Xml
Imports Microsoft.Win32

Namespace Profile

    Public Class clsDynamicAmbientOCC
        Inherits clsProfileBaseEnabled

        Public Overrides Sub Load(ByVal xmlDOM As XmlDocument)
            Dim xmlElement As XmlElement

            xmlElement = GetElement(xmlDOM, "dynamic_ambient_occ", False)

            MyBase.Load(xmlElement)

        End Sub

        Public Overrides Sub Save(ByVal xmlDOM As XmlDocument)
            Dim xmlElement As XmlElement

            xmlElement = GetElement(xmlDOM, "dynamic_ambient_occ", True)

            MyBase.Save(xmlElement)

        End Sub

    End Class
End Namespace
