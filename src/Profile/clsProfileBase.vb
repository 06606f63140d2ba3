' Defines the load/save contract for every settings category, both XML and registry, and the
' helpers that derived classes use to find their element, convert attribute text and build
' registry value names. Every read helper takes a fallback value, which it returns when the source
' or the stored text is unusable.
Namespace Profile
Public MustInherit Class clsProfileBase

    Public MustOverride Sub Load(ByVal xmlDOM As Xml.XmlDocument)
    Public MustOverride Sub Save(ByVal xmlDOM As Xml.XmlDocument)

    Public MustOverride Sub Load(ByVal rootKey As Microsoft.Win32.RegistryKey)
    Public MustOverride Sub Save(ByVal rootKey As Microsoft.Win32.RegistryKey)

    ''' <summary>
    ''' elementName is evaluated as an XPath relative to the root element, so a plain name matches
    ''' the first direct child with that name; when createIfNotPresent is False, a missing element
    ''' gives Nothing.
    ''' </summary>
    Protected Function GetElement(ByVal xmlDOM As Xml.XmlDocument, ByVal elementName As String, Optional ByVal createIfNotPresent As Boolean = False) As Xml.XmlElement
        Dim el As Xml.XmlElement = CType(xmlDOM.DocumentElement.SelectSingleNode(elementName), Xml.XmlElement)
        If el Is Nothing And createIfNotPresent Then
            el = xmlDOM.CreateElement(elementName)
            xmlDOM.DocumentElement.AppendChild(el)
        End If
        Return el
    End Function

    Protected Sub SetAttribute(ByVal xmlDOM As Xml.XmlDocument, ByVal contextNode As Xml.XmlNode, ByVal attributeName As String, ByVal value As String)
        Call SetAttributeValue(xmlDOM, contextNode, attributeName, value)
    End Sub

    Protected Sub SetAttribute(ByVal xmlDOM As Xml.XmlDocument, ByVal contextNode As Xml.XmlNode, ByVal attributeName As String, ByVal value As Boolean)
        Me.SetAttribute(xmlDOM, contextNode, attributeName, IIf(value, "true", "false").ToString)
    End Sub

    Protected Sub SetAttribute(ByVal xmlDOM As Xml.XmlDocument, ByVal contextNode As Xml.XmlNode, ByVal attributeName As String, ByVal value As Integer)
        Me.SetAttribute(xmlDOM, contextNode, attributeName, value.ToString)
    End Sub

    Protected Function GetAttribute(ByVal contextEl As Xml.XmlElement, ByVal name As String, ByVal defaultValue As Integer) As Integer
        If (contextEl Is Nothing) = False Then
            Dim s As String = contextEl.GetAttribute(name)
            ' XmlElement.GetAttribute returns an empty string for a missing attribute, and
            ' IsNumeric rejects it, so the default is used; "12" gives 12.
            If IsNumeric(s) Then Return CInt(s)
        End If
        Return defaultValue
    End Function

    Protected Function GetAttribute(ByVal contextEl As Xml.XmlElement, ByVal name As String, ByVal defaultValue As Boolean) As Boolean
        If (contextEl Is Nothing) = False Then
            Dim s As String = contextEl.GetAttribute(name)
            Try
                ' CBool accepts "true" or "false" in any letter case; text it cannot convert,
                ' including the empty string of a missing attribute, throws, and the catch returns
                ' the default.
                Return CBool(s)
            Catch
            End Try
        End If
        Return defaultValue
    End Function

    Protected Function GetRegistryValue(ByVal key As Microsoft.Win32.RegistryKey, ByVal name As String, ByVal defaultValue As Boolean) As Boolean
        If key Is Nothing = False Then
            Try
                ' A missing value comes back from GetValue as Nothing, which CBool turns into
                ' False without throwing, so the default applies only when key is Nothing or the
                ' stored value cannot be converted.
                Return CBool(key.GetValue(Me.CategoryName & "_" & name))
            Catch
            End Try
        End If
        Return defaultValue
    End Function

    Protected Function GetRegistryValue(ByVal key As Microsoft.Win32.RegistryKey, ByVal name As String, ByVal defaultValue As Integer) As Integer
        If key Is Nothing = False Then
            Try
                ' In the same way, a missing value reads as 0 instead of the default.
                Return CInt(key.GetValue(Me.CategoryName & "_" & name))
            Catch
            End Try
        End If
        Return defaultValue
    End Function

    Protected Sub SetRegistryValue(ByVal key As Microsoft.Win32.RegistryKey, ByVal name As String, ByVal value As Integer)
        If key Is Nothing = False Then key.SetValue(Me.CategoryName & "_" & name, value)
    End Sub

    Protected Sub SetRegistryValue(ByVal key As Microsoft.Win32.RegistryKey, ByVal name As String, ByVal value As Boolean)
        If key Is Nothing = False Then key.SetValue(Me.CategoryName & "_" & name, value)
    End Sub

    Protected Function CategoryName() As String
        ' Drops the first three characters of the runtime type name, so clsTrees gives "Trees" and
        ' its "Visibility" setting is stored as "Trees_Visibility".
        Return TypeName(Me).Substring(3)
    End Function

End Class
End Namespace
