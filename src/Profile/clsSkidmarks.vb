' Skidmarks setting with only the inherited Enabled flag, read from and written to a "skidmarks"
' element or the "Skidmarks_Enabled" registry value.
Namespace Profile
Public Class clsSkidmarks
    Inherits clsProfileBaseEnabled

    Public Overrides Sub Load(ByVal xmlDOM As Xml.XmlDocument)
        MyBase.Load(GetElement(xmlDOM, "skidmarks"))
    End Sub

    Public Overrides Sub Save(ByVal xmlDOM As Xml.XmlDocument)
        MyBase.Save(GetElement(xmlDOM, "skidmarks", True))
    End Sub

End Class
End Namespace
