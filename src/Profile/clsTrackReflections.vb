' Track reflections setting with only the inherited Enabled flag, kept on a "track_reflections"
' element or as the "TrackReflections_Enabled" registry value.
Namespace Profile
Public Class clsTrackReflections
    Inherits clsProfileBaseEnabled

    Public Overrides Sub Load(ByVal xmlDOM As Xml.XmlDocument)
        MyBase.Load(GetElement(xmlDOM, "track_reflections"))
    End Sub

    Public Overrides Sub Save(ByVal xmlDOM As Xml.XmlDocument)
        MyBase.Save(GetElement(xmlDOM, "track_reflections", True))
    End Sub

End Class
End Namespace
