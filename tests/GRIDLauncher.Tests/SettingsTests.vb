''' <summary>
''' Tests clsSettings: saving and re-reading file paths, the message Valid gives for a missing file,
''' finding the hardware settings files in the documents folder and the game through its install
''' path in the registry, and clearing everything with RestoreDefaults. Each test first calls
''' UseTestRegistryAndFolder, so registry values land under a test key and files go into a fresh
''' temporary folder. The last test drives the main window's launch steps through reflection: back
''' up the config, write the shown profile into it, then back up again.
''' </summary>
Public Class SettingsTests

    <Fact>
    Public Sub SavedPathsAreFoundAgainAndValidReportsEachMissingFile()
        Dim folder As String = UseTestRegistryAndFolder()
        Dim configPath As String = WriteFile(folder, "config.xml")
        Dim message As String = Nothing

        Dim settings As New clsSettings
        settings.HardwareSettingsConfigPath = configPath
        ' Save writes to the registry, and a new clsSettings reads the path back from there.
        settings.Save()

        settings = New clsSettings
        Assert.Equal(configPath, settings.HardwareSettingsConfigPath)
        ' Valid returns False and names a missing file. Each file added moves the message on to
        ' the next one that is missing.
        Assert.False(settings.Valid(message))
        Assert.Equal("Hardware Settings Info filename is invalid", message)

        settings.HardwareSettingsInfoPath = WriteFile(folder, "info.xml")
        Assert.False(settings.Valid(message))
        Assert.Equal("GRID Executable filename is invalid", message)

        settings.GRIDExePath = WriteFile(folder, "GRID.exe")
        Assert.True(settings.Valid(message))
        ' When every file exists, message is set to an empty string.
        Assert.Equal(String.Empty, message)

        File.Delete(configPath)
        Assert.False(settings.Valid(message))
        ' A path that passed before fails once its file is gone, so Valid checks the disk on each
        ' call.
        Assert.Equal("Hardware Settings Config filename isn't valid", message)
    End Sub

    <Fact>
    Public Sub HardwareSettingsAreFoundInTheDocumentsFolder()
        UseTestRegistryAndFolder()
        Dim settings As New clsSettings
        ' The launcher names the folder with Windows separators, which Mono keeps as part of the name.
        Dim hardwareSettingsFolder As String = Path.Combine(settings.MyDocuments, "Codemasters\GRID\hardwaresettings")
        ' The folder is deleted afterwards only if this test created it.
        Dim created As Boolean = Not Directory.Exists(hardwareSettingsFolder)
        Try
            Directory.CreateDirectory(hardwareSettingsFolder)
            ' With no saved paths, both files are expected in that folder under their fixed names.
            Assert.Equal(Path.Combine(hardwareSettingsFolder, "hardware_settings_config.xml"), settings.HardwareSettingsConfigPath)
            Assert.Equal(Path.Combine(hardwareSettingsFolder, "hardware_settings_info.xml"), settings.HardwareSettingsInfoPath)
        Finally
            If created Then Directory.Delete(hardwareSettingsFolder, True)
        End Try
    End Sub

    <Fact>
    Public Sub GameIsFoundThroughItsInstallPathInTheRegistry()
        Const INSTALL_KEY As String = "Software\CodeMasters\GRID"
        Dim folder As String = UseTestRegistryAndFolder()
        Dim exePath As String = WriteFile(folder, "GRID.exe")
        ' The install key is removed afterwards only if it did not exist before.
        Dim created As Boolean = Registry.LocalMachine.OpenSubKey(INSTALL_KEY) Is Nothing
        Try
            Registry.SetValue("HKEY_LOCAL_MACHINE\" & INSTALL_KEY, "PATH_APPLICATION", folder)
            ' The executable path is the PATH_APPLICATION folder plus GRID.exe.
            Assert.Equal(exePath, New clsSettings().GRIDExePath)
        Finally
            If created Then Registry.LocalMachine.DeleteSubKeyTree(INSTALL_KEY, False)
        End Try
    End Sub

    <Fact>
    Public Sub RestoreDefaultsClearsWhatWasSaved()
        Dim folder As String = UseTestRegistryAndFolder()
        Dim settings As New clsSettings
        settings.HardwareSettingsConfigPath = WriteFile(folder, "config.xml")
        settings.AutomaticUpdates = enumBooleanTriState.Yes
        settings.UpdateURL = "http://127.0.0.1:1/definition.xml"
        settings.Save()
        Assert.NotNull(Registry.CurrentUser.OpenSubKey(REG_PATH))

        settings.RestoreDefaults()

        ' RestoreDefaults removes the whole saved key, not just its values.
        Assert.Null(Registry.CurrentUser.OpenSubKey(REG_PATH))
        Assert.Equal(enumBooleanTriState.NotSpecified, settings.AutomaticUpdates)
        Assert.Equal(settings.APPLICATION_UPDATE_DEFINITION_URL, settings.UpdateURL)
        Assert.Equal("hardware_settings_config.xml", Path.GetFileName(settings.HardwareSettingsConfigPath))
        ' The config path falls back to its default folder, away from the test folder.
        Assert.NotEqual(folder, Path.GetDirectoryName(settings.HardwareSettingsConfigPath))
    End Sub

    ''' <summary>
    ''' Runs the launch steps of the main window that come before the game is started: the config
    ''' file is backed up once, and the shown profile is written into it.
    ''' </summary>
    <Fact>
    Public Sub LaunchBacksUpTheConfigFileOnceAndWritesTheProfileIntoIt()
        UseSampleSettingsFiles()

        Using launcher As New frmGridLauncher
            Run(launcher, "SetupForm", True)
            DefaultProfile.Gamma = 2.0
            DefaultProfile.Advanced.Mirrors.Size = New Size(64, 32)

            Assert.True(CBool(Run(launcher, "BackupHardwareSettingsConfigFile")))
            Assert.True(CBool(Run(launcher, "WriteToHardwareSettingsConfigFile")))
            ' The second backup also returns True, but the backup file must still hold the
            ' original sample rather than the written profile.
            Assert.True(CBool(Run(launcher, "BackupHardwareSettingsConfigFile")))
        End Using

        Assert.Equal(SAMPLE_CONFIG, File.ReadAllText(Settings.HardwareSettingsConfigBackupPath))
        Dim written As New clsProfile("Current", SampleConfigDocument(File.ReadAllText(Settings.HardwareSettingsConfigPath)))
        Assert.Equal(2.0!, written.Gamma)
        Assert.Equal(New Size(64, 32), written.Advanced.Mirrors.Size)
    End Sub

End Class
