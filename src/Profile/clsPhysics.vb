' Holds two damage switches, environmental and vehicle, for the physics section and copies them
' between the "physics" XML element, the registry and another instance. It derives from the plain
' profile base and never calls into it, so nothing beyond these two Booleans is loaded, saved or
' copied here.
Option Explicit On 
Option Strict On

Imports System.Xml
Imports Microsoft.Win32

Namespace Profile

  Public Class clsPhysics
        Inherits clsProfileBase

        Private m_EnvironmentalDamage As Boolean = False
        Private m_VehicleDamage As Boolean = False

        Public Overrides Sub Load(ByVal xmlDOM As XmlDocument)
            Dim xmlElement As XmlElement

            xmlElement = GetElement(xmlDOM, "physics", False)

            ' Both XML reads pass False as the default, and the attribute names start lower-case
            ' while the registry value names start upper-case.
            m_EnvironmentalDamage = GetAttribute(xmlElement, "environmentalDamage", False)
            m_VehicleDamage = GetAttribute(xmlElement, "vehicleDamage", False)

        End Sub

        Public Overrides Sub Save(ByVal xmlDOM As XmlDocument)
            Dim xmlElement As XmlElement

            xmlElement = GetElement(xmlDOM, "physics", True)

            SetAttribute(xmlDOM, xmlElement, "environmentalDamage", m_EnvironmentalDamage)
            SetAttribute(xmlDOM, xmlElement, "vehicleDamage", m_VehicleDamage)

        End Sub

        Public Overrides Sub Load(ByVal rootKey As RegistryKey)

            ' The registry reads default to the fields' present values, so calling this after the
            ' XML Load passes the XML results in as defaults.
            m_EnvironmentalDamage = GetRegistryValue(rootKey, "EnvironmentalDamage", m_EnvironmentalDamage)
            m_VehicleDamage = GetRegistryValue(rootKey, "VehicleDamage", m_VehicleDamage)

        End Sub

        Public Overrides Sub Save(ByVal rootKey As RegistryKey)

            SetRegistryValue(rootKey, "EnvironmentalDamage", m_EnvironmentalDamage)
            SetRegistryValue(rootKey, "VehicleDamage", m_VehicleDamage)

        End Sub

        Public Overloads Sub CopyFrom(ByVal sourcePhysics As clsPhysics)
            ' Copies both flags but nothing from the base class, since no MyBase.CopyFrom call
            ' follows.
            m_EnvironmentalDamage = sourcePhysics.EnvironmentalDamage
            m_VehicleDamage = sourcePhysics.VehicleDamage
        End Sub

        Public Property EnvironmentalDamage() As Boolean
            Get
                Return m_EnvironmentalDamage
            End Get
            Set(ByVal value As Boolean)
                m_EnvironmentalDamage = value
            End Set
        End Property

        Public Property VehicleDamage() As Boolean
            Get
                Return m_VehicleDamage
            End Get
            Set(ByVal value As Boolean)
                m_VehicleDamage = value
            End Set
        End Property

    End Class

End Namespace
