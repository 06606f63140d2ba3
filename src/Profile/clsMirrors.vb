' Extends the enabled base settings with a bilinear-filter flag and a width and height pair for
' the mirrors section. The pair lives in one Drawing.Size field but is stored as separate width
' and height attributes or Width and Height registry values, so every load rebuilds the Size from
' two reads and every save splits it. Each path handles these fields before calling the matching
' base method.
Option Explicit On 
Option Strict On

Imports System.Xml
Imports Microsoft.Win32
Imports System.Drawing

Namespace Profile

  Public Class clsMirrors
        Inherits clsProfileBaseEnabled

        Private m_ForceBilinear As Boolean
        Private m_Size As Drawing.Size

        Public Overrides Sub Load(ByVal xmlDOM As XmlDocument)
            Dim xmlElement As XmlElement

            xmlElement = GetElement(xmlDOM, "mirrors", False)
            m_ForceBilinear = GetAttribute(xmlElement, "forceBilinear", False)
            ' Size is a structure, so the field is rebuilt whole through its constructor, with 0
            ' passed as the default for both the width and the height read.
            m_Size = New Drawing.Size(GetAttribute(xmlElement, "width", 0), GetAttribute(xmlElement, "height", 0))

            MyBase.Load(xmlElement)

        End Sub

        Public Overrides Sub Save(ByVal xmlDOM As XmlDocument)
            Dim xmlElement As XmlElement

            xmlElement = GetElement(xmlDOM, "mirrors", True)
            SetAttribute(xmlDOM, xmlElement, "forceBilinear", m_ForceBilinear)
            ' Width and height are written as two attributes because the Size structure itself has
            ' no single attribute form here.
            SetAttribute(xmlDOM, xmlElement, "width", m_Size.Width)
            SetAttribute(xmlDOM, xmlElement, "height", m_Size.Height)

            MyBase.Save(xmlElement)

        End Sub

        Public Overrides Sub Load(ByVal rootKey As RegistryKey)

            m_ForceBilinear = GetRegistryValue(rootKey, "ForceBilinear", m_ForceBilinear)
            ' Here each read gets the matching component of the current m_Size as its default, and
            ' the new Size replaces the old one only after both reads return.
            m_Size = New Drawing.Size(GetRegistryValue(rootKey, "Width", m_Size.Width), GetRegistryValue(rootKey, "Height", m_Size.Height))

            MyBase.Load(rootKey)

        End Sub

        Public Overrides Sub Save(ByVal rootKey As RegistryKey)

            SetRegistryValue(rootKey, "ForceBilinear", m_ForceBilinear)
            SetRegistryValue(rootKey, "Width", m_Size.Width)
            SetRegistryValue(rootKey, "Height", m_Size.Height)

            MyBase.Save(rootKey)

        End Sub

        Public Overloads Sub CopyFrom(ByVal sourceMirrors As clsMirrors)
            m_ForceBilinear = sourceMirrors.ForceBilinear
            ' Size is a value type, so this assignment gives the target its own copy rather than a
            ' shared reference.
            m_Size = sourceMirrors.Size

            MyBase.CopyFrom(sourceMirrors)

        End Sub

        Public Property ForceBilinear() As Boolean
            Get
                Return m_ForceBilinear
            End Get
            Set(ByVal value As Boolean)
                m_ForceBilinear = value
            End Set
        End Property

        ''' <summary>
        ''' Change to Size - note when it comes to 3D models, it will be Width,Height,Depth. ie a Point3D - Width,Height,Depth
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Size() As System.Drawing.Size
            Get
                Return m_Size
            End Get
            Set(ByVal value As System.Drawing.Size)
                m_Size = value
            End Set
        End Property

    End Class
End Namespace
