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

    ''' <summary>
    ''' Points the launcher's settings at a config file, an info file with one card and a game
    ''' executable in a new test folder.
    ''' </summary>
    Public Sub UseSampleSettingsFiles()
        Dim folder As String = UseTestRegistryAndFolder()
        Settings.HardwareSettingsConfigPath = WriteFile(folder, "hardware_settings_config.xml", SAMPLE_CONFIG)
        Settings.HardwareSettingsInfoPath = WriteFile(folder, "hardware_settings_info.xml",
            "<hardware_settings_info><graphics_card name=""Card""><resolution width=""1024"" height=""768""><refreshRate rate=""75"" /></resolution></graphics_card></hardware_settings_info>")
        Settings.GRIDExePath = WriteFile(folder, "GRID.exe")
    End Sub

    ''' <summary>
    ''' Calls one of the main window's private steps or event handlers.
    ''' </summary>
    Public Function Run(launcher As frmGridLauncher, methodName As String, ParamArray arguments() As Object) As Object
        Return GetType(frmGridLauncher).GetMethod(methodName, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(launcher, arguments)
    End Function

    ''' <summary>
    ''' Answers the next InputBox or MsgBox: types the text, if any, into its text box and clicks
    ''' the button with the given caption, as a user would.
    ''' </summary>
    Public Sub AnswerNextDialog(buttonText As String, Optional text As String = Nothing)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For formIndex As Integer = 0 To Application.OpenForms.Count - 1
                    Dim dialog As Form = Application.OpenForms(formIndex)
                    If dialog.Modal Then
                        timer.Dispose()
                        Dim answer As Button = Nothing
                        For Each dialogControl As Control In dialog.Controls
                            If text IsNot Nothing AndAlso TypeOf dialogControl Is TextBox Then dialogControl.Text = text
                            If TypeOf dialogControl Is Button AndAlso dialogControl.Text = buttonText Then answer = CType(dialogControl, Button)
                        Next
                        answer.PerformClick()
                        Exit For
                    End If
                Next
            End Sub
        timer.Start()
    End Sub

End Module
