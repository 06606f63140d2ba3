<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Points the launcher's registry paths at a test key and gives each test an empty folder, so the
''' tests never touch a user's own launcher settings.
''' </summary>
Friend Module TestEnvironment

    Public Function UseTestRegistryAndFolder() As String
        REG_SELSAVAN_PATH = "Software\SELSAVAN_Tests"
        REG_GRIDLAUNCHER = "GRIDLauncher_Full"
        REG_PATH = REG_SELSAVAN_PATH & "\" & REG_GRIDLAUNCHER
        REG_PATH_DEMO = REG_SELSAVAN_PATH & "\GRIDLauncher"
        Registry.CurrentUser.DeleteSubKeyTree(REG_SELSAVAN_PATH, False)

        Dim folder As String = Path.Combine(Path.GetTempPath(), "GRIDLauncherTests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    Public Function WriteFile(folder As String, name As String, Optional text As String = "") As String
        Dim filePath As String = Path.Combine(folder, name)
        File.WriteAllText(filePath, text)
        Return filePath
    End Function

    Public Const SAMPLE_CONFIG As String =
        "<hardware_settings_config><graphics_card>" &
        "<resolution width=""1024"" height=""768"" aspect=""4:3"" fullscreen=""false"" vsync=""1""><refreshRate rate=""75"" /></resolution>" &
        "<gamma level=""1.2"" /></graphics_card>" &
        "<mirrors enabled=""true"" forceBilinear=""true"" width=""512"" height=""256"" />" &
        "<shadows enabled=""true"" size=""1024"" maskQuality=""2"" />" &
        "</hardware_settings_config>"

    Public Function SampleConfigDocument(Optional xml As String = SAMPLE_CONFIG) As XmlDocument
        Dim xmlDOM As New XmlDocument
        xmlDOM.LoadXml(xml)
        Return xmlDOM
    End Function

End Module
