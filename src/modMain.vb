' Holds path strings built from shared prefixes, helpers that read typed XML attribute values and
' fall back to a caller's default, a helper that writes an attribute and creates it when missing,
' and the shared Settings and DefaultProfile objects.
Option Explicit On

Imports System.Xml

Friend Module modMain

    Public Const GRID_PROCESS_NAME As String = "GRID"

    'Whether to be extra paranoid with exceptions (trap every error)
    Public Const DETAILED_EXCEPTIONS As Boolean = True

    Public REG_SELSAVAN_PATH As String = "Software\SELSAVAN"
    Public REG_GRIDLAUNCHER As String = "GRIDLauncher_Full"
    ''' <summary>
    ''' Built once when the module initialises, so reassigning REG_SELSAVAN_PATH later does not
    ''' update it. Default: Software\SELSAVAN\GRIDLauncher_Full.
    ''' </summary>
    Public REG_PATH As String = REG_SELSAVAN_PATH & "\" & REG_GRIDLAUNCHER

    Public REG_GRIDLAUNCHER_DEMO As String = "GRIDLauncher"
    ''' <summary>
    ''' Like REG_PATH, this is joined once when the module initialises, giving
    ''' Software\SELSAVAN\GRIDLauncher by default.
    ''' </summary>
    Public REG_PATH_DEMO As String = REG_SELSAVAN_PATH & "\" & REG_GRIDLAUNCHER_DEMO

    ''' <summary>
    ''' Stays Nothing until Settings is first read, which creates it.
    ''' </summary>
    Private m_Settings As clsSettings
    Private m_DefaultProfile As clsProfile

    ''' <summary>
    ''' Returns the attribute's raw text, even when that text is empty, and the default only when
    ''' the node is Nothing or has no such attribute.
    ''' </summary>
    Public Function GetAttributeStringValue(ByVal contextNode As XmlNode, ByVal attributeName As String, ByVal defaultValue As String) As String

        If Not contextNode Is Nothing Then

            Dim objAttr As XmlNode

            ' Attributes is Nothing for node types other than elements, so contextNode must be a
            ' node that has an attribute collection.
            objAttr = contextNode.Attributes.GetNamedItem(attributeName)

            If Not objAttr Is Nothing Then
                Return objAttr.Value
            End If

        End If

        Return defaultValue
    End Function

    Public Function GetNodeAttributeIntegerValue(ByVal contextNode As XmlNode, ByVal attributeName As String, ByVal defaultValue As Integer) As Integer

        If Not contextNode Is Nothing Then

            Dim objAttr As XmlNode

            objAttr = contextNode.Attributes.GetNamedItem(attributeName)

            If Not objAttr Is Nothing Then
                ' IsNumeric lets through text that CInt cannot turn into a whole Integer: "3.7"
                ' comes back as 4, and "3000000000" passes the check but makes CInt raise an
                ' OverflowException.
                If IsNumeric(objAttr.Value) Then
                    Return CInt(objAttr.Value)
                End If
            End If

        End If

        Return defaultValue
    End Function
    Public Function GetElementAttributeIntegerValue(ByVal contextEl As XmlElement, ByVal attributeName As String, ByVal defaultValue As Integer) As Integer

        If Not contextEl Is Nothing Then
            Dim sAttributeValue As String

            ' GetAttribute returns an empty string for a missing attribute, and IsNumeric rejects
            ' it, so a missing attribute also yields the default.
            sAttributeValue = contextEl.GetAttribute(attributeName)

            If IsNumeric(sAttributeValue) Then
                Return CInt(sAttributeValue)
            End If

        End If

        Return defaultValue
    End Function

    Public Function GetAttributeSingleValue(ByVal contextNode As XmlNode, ByVal attributeName As String, ByVal defaultValue As Single) As Single

        If Not contextNode Is Nothing Then
            Dim objAttr As XmlNode

            objAttr = contextNode.Attributes.GetNamedItem(attributeName)

            If Not objAttr Is Nothing Then
                If IsNumeric(objAttr.Value) Then
                    Return CSng(objAttr.Value)
                End If
            End If

        End If

        Return defaultValue
    End Function
    Public Function GetAttributeBooleanValue(ByVal contextNode As XmlNode, ByVal attributeName As String, ByVal defaultValue As Boolean) As Boolean

        If Not contextNode Is Nothing Then
            Dim objAttr As XmlNode

            objAttr = contextNode.Attributes.GetNamedItem(attributeName)

            If Not objAttr Is Nothing Then
                ' The match ignores case, so "TRUE" gives True, while any other text, such as
                ' "yes" or "", falls through to the default.
                Select Case objAttr.Value.ToLower
                    Case "true", "1"
                        Return True
                    Case "false", "0"
                        Return False
                End Select
            End If

        End If

        Return defaultValue
    End Function
    ''' <summary>
    ''' Nothing happens when contextNode is Nothing, and an existing attribute is overwritten
    ''' without needing xmlDOM.
    ''' </summary>
    Public Sub SetAttributeValue(ByVal xmlDOM As XmlDocument, ByVal contextNode As XmlNode, ByVal attributeName As String, ByVal value As String)

        If Not contextNode Is Nothing Then

            Dim objAttr As XmlNode

            objAttr = contextNode.Attributes.GetNamedItem(attributeName)

            If objAttr Is Nothing Then
                If Not xmlDOM Is Nothing Then
                    objAttr = xmlDOM.CreateAttribute(attributeName)
                    contextNode.Attributes.SetNamedItem(objAttr)
                Else
                    ' Reached only when the attribute is missing and there is no document to
                    ' create it with.
                    Throw New Exception("Failed to add attribute '" & attributeName & "'")
                End If
            End If

            If Not objAttr Is Nothing Then
                objAttr.Value = value
            End If

        End If

    End Sub

    Public ReadOnly Property Settings() As clsSettings
        Get
            If m_Settings Is Nothing Then
                m_Settings = New clsSettings
            End If

            Return m_Settings
        End Get
    End Property

    Public ReadOnly Property SHOW_BANNERS() As Boolean
        Get
            ' True only when no debugger is attached to the process.
            Return Not System.Diagnostics.Debugger.IsAttached
        End Get
    End Property

    Public Property DefaultProfile() As clsProfile
        Get
            Return m_DefaultProfile
        End Get
        Set(ByVal profile As clsProfile)
            ' Nothing is ignored, so once a profile is set it can be replaced but never cleared.
            If Not profile Is Nothing Then
                m_DefaultProfile = profile
            End If
        End Set
    End Property

End Module
