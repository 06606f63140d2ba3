' Adds a collision flag and a maximum count to the enabled base settings for the particles
' section, moving them between XML, the registry and another instance. Every Load, Save and
' CopyFrom handles both fields first and then calls the corresponding base method, so the base
' class takes its turn after these two.
Option Explicit On 
Option Strict On

Imports System.Xml
Imports Microsoft.Win32

Namespace Profile

    Public Class clsParticles
        Inherits clsProfileBaseEnabled

        Private m_Collisions As Boolean = False
        Private m_Maximum As Integer = 0

        Public Overrides Sub Load(ByVal xmlDOM As XmlDocument)
            Dim xmlElement As XmlElement

            xmlElement = GetElement(xmlDOM, "particles", False)
            m_Collisions = GetAttribute(xmlElement, "collisions", False)
            ' The XML attribute is "max" while the registry value and the property use "Maximum";
            ' the two stores do not share names.
            m_Maximum = GetAttribute(xmlElement, "max", 0)

            MyBase.Load(xmlElement)

        End Sub

        Public Overrides Sub Save(ByVal xmlDOM As XmlDocument)
            Dim xmlElement As XmlElement

            xmlElement = GetElement(xmlDOM, "particles", True)
            SetAttribute(xmlDOM, xmlElement, "collisions", m_Collisions)
            SetAttribute(xmlDOM, xmlElement, "max", m_Maximum)

            MyBase.Save(xmlElement)

        End Sub

        Public Overrides Sub Load(ByVal rootKey As RegistryKey)

            m_Collisions = GetRegistryValue(rootKey, "Collisions", m_Collisions)
            ' Both registry reads pass the fields' current values as defaults, unlike the XML
            ' reads which pass False and 0.
            m_Maximum = GetRegistryValue(rootKey, "Maximum", m_Maximum)

            MyBase.Load(rootKey)

        End Sub

        Public Overrides Sub Save(ByVal rootKey As RegistryKey)

            SetRegistryValue(rootKey, "Collisions", m_Collisions)
            SetRegistryValue(rootKey, "Maximum", m_Maximum)

            MyBase.Save(rootKey)

        End Sub

        Public Overloads Sub CopyFrom(ByVal sourceParticles As clsParticles)
            ' Reads through the source's public properties, which return the backing fields
            ' unchanged.
            m_Collisions = sourceParticles.Collisions
            m_Maximum = sourceParticles.Maximum

            MyBase.CopyFrom(sourceParticles)

        End Sub

        Public Property Collisions() As Boolean
            Get
                Return m_Collisions
            End Get
            Set(ByVal value As Boolean)
                m_Collisions = value
            End Set
        End Property

        Public Property Maximum() As Integer
            Get
                Return m_Maximum
            End Get
            Set(ByVal value As Integer)
                m_Maximum = value
            End Set
        End Property

    End Class

End Namespace
