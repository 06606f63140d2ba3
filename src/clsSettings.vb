' Locates and remembers the launcher's settings: the hardware settings folder, the config and info
' XML files inside it, the game executable, and launch options such as process priority, processor
' and update behaviour. Each cached property's getter runs its discovery only while its
' clsCachedValue is not Determined, trying stored per-user registry values, My Documents folders
' and machine-wide install keys in a fixed order and checking candidates with File.Exists or
' Directory.Exists. Save writes back only Determined values under the per-user key,
' RestoreDefaults replaces the caches and deletes that key, and Valid reads the three file paths,
' which can trigger their discovery.
Option Strict On
Option Explicit On 

Imports Microsoft.Win32
Imports System.IO

Public Class clsSettings

    ' Contains all application specific settings and where to find hardware_settings_* files
    Public APPLICATION_UPDATE_DEFINITION_URL As String = "http://downloads.example/gridlauncher/GRIDLauncher.xml"
    ''' <summary>
    ''' Subfolders joined onto My Documents by HardwareSettingsFolder; the full-install folder is
    ''' tried before the demo folder.
    ''' </summary>
    Private Const MY_DOCUMENT_GRID_FULL_FOLDER As String = "Codemasters\GRID\hardwaresettings"
    Private Const MY_DOCUMENT_GRID_DEMO_FOLDER As String = "Codemasters\GRID Demo\hardwaresettings"
    ''' <summary>
    ''' Machine-wide keys and value names read through GetRegistryString while searching for the
    ''' executable; each key string includes its root hive name, as Registry.GetValue requires.
    ''' </summary>
    Private Const REG_PATH_FULL_INSTALL_LOCATION_PATH_KEY As String = "HKEY_LOCAL_MACHINE\Software\CodeMasters\GRID"
    Private Const REG_PATH_FULL_INSTALL_LOCATION_PATH_VALUE_NAME As String = "PATH_APPLICATION"
    Private Const REG_PATH_DEMO_INSTALL_LOCATION_PATH_KEY As String = "HKEY_LOCAL_MACHINE\Software\Microsoft\Windows\CurrentVersion\Uninstall\{3C850287-4CD5-4FAD-BE39-A4AF7851A7C6}"
    Private Const REG_PATH_DEMO_INSTALL_LOCATION_PATH_VALUE_NAME As String = "InstallLocation"
    Private Const REG_PATH_FULL_GDF_BINARY_PATH_KEY As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\GameUX\GamesToFindOnWindowsUpgrade\{F804C910-9BBC-4B61-8AAD-6343B514D1A4}"
    Private Const REG_PATH_FULL_GDF_BINARY_PATH_VALUE_NAME As String = "GDFBinaryPath"
    Private Const REG_PATH_DEMO_GDF_BINARY_PATH_KEY As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\GameUX\GamesToFindOnWindowsUpgrade\{D09FD5D2-A42B-4C08-A710-FB6BD66C67AF}"
    Private Const REG_PATH_DEMO_GDF_BINARY_PATH_VALUE_NAME As String = "GDFBinaryPath"
    ''' <summary>
    ''' Per-user key searched last for the executable: its value names are file paths, and an entry
    ''' whose data equals REG_PATH_MUICACHE_DATA_VALUE is taken.
    ''' </summary>
    Private Const REG_PATH_MUICACHE_KEY As String = "Software\Microsoft\Windows\ShellNoRoam\MUICache"
    Private Const REG_PATH_MUICACHE_DATA_VALUE As String = "GRID Executable"
    ''' <summary>
    ''' File names joined onto the hardware settings folder when no stored path is usable.
    ''' </summary>
    Private Const HARDWARE_SETTINGS_CONFIG_FILENAME As String = "hardware_settings_config.xml"
    Private Const HARDWARE_SETTINGS_INFO_FILENAME As String = "hardware_settings_info.xml"
    Private Const GRID_EXECUTABLE_FILENAME As String = "GRID.exe"
    Private Const HARDWARE_SETTINGS_CONFIG_BACKUP_FILENAME As String = "hardware_settings_info.xml.bak"
    ''' <summary>
    ''' Value names under the application's own per-user key REG_PATH, read by GetASetting and
    ''' written by SaveASetting.
    ''' </summary>
    Private Const REG_SETTING_HARDWARESETTINGSFOLDER As String = "HardwareSettingsFolder"
    Private Const REG_SETTING_HARDWARESETTINGSCONFIGPATH As String = "HardwareSettingsConfigPath"
    Private Const REG_SETTING_HARDWARESETTINGSINFOPATH As String = "HardwareSettingsInfoPath"
    Private Const REG_SETTING_GRIDEXECUTABLELOCATION As String = "GridExecutableLocation"
    Private Const REG_SETTING_CLOSELAUNCHERWHENSTARTINGGRID As String = "CloseLauncherWhenStartingGRID"
    Private Const REG_SETTING_GRIDPROCESSPRIORITY As String = "GRIDProcessPriority"
    Private Const REG_SETTING_GRIDPROCESSPROCESSOR As String = "GRIDProcessProcessor"
    Private Const REG_SETTING_AUTOMATICUPDATES As String = "AutomaticUpdates"
    Private Const REG_SETTING_UPDATEURL As String = "UpdateURL"

    ''' <summary>
    ''' One cache per setting; the getters below run their lookup only while Determined is False,
    ''' and Save writes only entries that are Determined.
    ''' </summary>
    Private m_HardwareSettingsFolder As New clsCachedValue(Of String)
    Private m_HardwareSettingsConfigPath As New clsCachedValue(Of String)
    Private m_HardwareSettingsInfoPath As New clsCachedValue(Of String)
    Private m_GRIDExePath As New clsCachedValue(Of String)
    Private m_CloseLauncherWhenStartingGRID As New clsCachedValue(Of Boolean)
    Private m_GRIDProcessPriorty As New clsCachedValue(Of System.Diagnostics.ProcessPriorityClass)
    Private m_GRIDProcessProcessor As New clsCachedValue(Of Integer)
    Private m_AutomaticUpdates As New clsCachedValue(Of enumBooleanTriState)
    Private m_UpdateURL As New clsCachedValue(Of String)

    ''' <summary>
    ''' After the caches are replaced, deleting the per-user key means any later registry-based
    ''' lookup falls through to the folder and install-key searches or the built-in defaults.
    ''' </summary>
    Public Sub RestoreDefaults()
        ' Resets all variables to system defaults.
        m_HardwareSettingsFolder = New clsCachedValue(Of String)
        m_HardwareSettingsConfigPath = New clsCachedValue(Of String)
        m_HardwareSettingsInfoPath = New clsCachedValue(Of String)
        m_GRIDExePath = New clsCachedValue(Of String)
        m_CloseLauncherWhenStartingGRID = New clsCachedValue(Of Boolean)
        m_GRIDProcessPriorty = New clsCachedValue(Of System.Diagnostics.ProcessPriorityClass)
        m_GRIDProcessProcessor = New clsCachedValue(Of Integer)
        m_AutomaticUpdates = New clsCachedValue(Of enumBooleanTriState)
        m_UpdateURL = New clsCachedValue(Of String)

        DeleteRootKey()
    End Sub

    Public Sub Save()
        ' Save all variables that are within the configuration
        ' However, for flexibility we don't save any value that hasn't been determined.  Therefore if we didn't have a value
        ' for a particular config item, it will pick up the default from its property if that config item
        ' is ever restored back to factory.

        If m_GRIDExePath.Determined = True Then SaveASetting(REG_SETTING_GRIDEXECUTABLELOCATION, Me.GRIDExePath)
        If m_HardwareSettingsFolder.Determined = True Then SaveASetting(REG_SETTING_HARDWARESETTINGSFOLDER, Me.HardwareSettingsFolder)
        If m_HardwareSettingsConfigPath.Determined = True Then SaveASetting(REG_SETTING_HARDWARESETTINGSCONFIGPATH, Me.HardwareSettingsConfigPath)
        If m_HardwareSettingsInfoPath.Determined = True Then SaveASetting(REG_SETTING_HARDWARESETTINGSINFOPATH, Me.HardwareSettingsInfoPath)
        ' Boolean.ToString gives "True" or "False", which CBool in the getter turns back into the
        ' same value.
        If m_CloseLauncherWhenStartingGRID.Determined = True Then SaveASetting(REG_SETTING_CLOSELAUNCHERWHENSTARTINGGRID, Me.CloseLauncherWhenStartingGRID.ToString)
        ' Enums are saved as their integer text, e.g. ProcessPriorityClass.Normal becomes "32",
        ' matching the CType conversion in the getter.
        If m_GRIDProcessPriorty.Determined = True Then SaveASetting(REG_SETTING_GRIDPROCESSPRIORITY, CInt(Me.GRIDProcessPriority).ToString)
        If m_GRIDProcessProcessor.Determined = True Then SaveASetting(REG_SETTING_GRIDPROCESSPROCESSOR, Me.GRIDProcessProcessor.ToString)
        If m_AutomaticUpdates.Determined = True Then SaveASetting(REG_SETTING_AUTOMATICUPDATES, CInt(Me.AutomaticUpdates).ToString)
        If m_UpdateURL.Determined = True Then SaveASetting(REG_SETTING_UPDATEURL, Me.UpdateURL)

        ' Note we don't save any of these variables for sure.  If they are not determined then the defaults
        ' within the properties are assumed.  This means we can change defaults within the newer versions of the code, and have it work
        ' for those values that haven't been defined by the user in any way
        ' (GRIDExePath and HardwareSettingsConfigPath as examples)

    End Sub

    ''' <summary>
    ''' Reads each path property in turn, which may run its discovery, and stops at the first file
    ''' that does not exist; the message names only that first failure, so a missing config file and
    ''' a missing executable report just the config file.
    ''' </summary>
    Public Function Valid(ByRef returnedError As String) As Boolean
        ' Check that the system in a completely valid state
        returnedError = String.Empty

        If File.Exists(HardwareSettingsConfigPath) = False Then
            returnedError = "Hardware Settings Config filename isn't valid"
            Return False
        End If
        If File.Exists(HardwareSettingsInfoPath) = False Then
            returnedError = "Hardware Settings Info filename is invalid"
            Return False
        End If
        If File.Exists(GRIDExePath) = False Then
            returnedError = "GRID Executable filename is invalid"
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Passes a throwaway string for the ByRef message, so callers that only need the result never
    ''' see the error text.
    ''' </summary>
    Public Function Valid() As Boolean
        Return Valid("")
    End Function

    ''' <summary>
    ''' Reads one value from the per-user key REG_PATH; a missing key or value yields defaultValue,
    ''' and any exception yields String.Empty rather than the default, which the converting getters
    ''' then meet as a conversion failure.
    ''' </summary>
    Private Function GetASetting(ByVal name As String, ByVal defaultValue As String) As String
        Dim returnedValue As String
        Dim regKey As RegistryKey

        Try
            regKey = Registry.CurrentUser.OpenSubKey(REG_PATH, False)
            If Not regKey Is Nothing Then
                returnedValue = regKey.GetValue(name, defaultValue).ToString
                regKey.Close()
            Else
                returnedValue = defaultValue
            End If
            If returnedValue Is DBNull.Value Then
                Return String.Empty
            Else
                Return returnedValue
            End If
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Opens the per-user key for writing, creating it when absent; there is no Try here, so a
    ''' registry error propagates out of Save.
    ''' </summary>
    Private Sub SaveASetting(ByVal name As String, ByVal value As String)
        Dim regKey As RegistryKey

        regKey = Registry.CurrentUser.OpenSubKey(REG_PATH, True)
        If regKey Is Nothing Then
            regKey = Registry.CurrentUser.CreateSubKey(REG_PATH, RegistryKeyPermissionCheck.ReadWriteSubTree)
        End If

        If Not regKey Is Nothing Then
            regKey.SetValue(name, value)
            regKey.Close()
        End If
    End Sub

    ''' <summary>
    ''' Registry.GetValue needs a full key name starting with the hive; it returns Nothing when the
    ''' key is missing, so ToString throws and the catch turns that into String.Empty, as it does
    ''' for any other failure, while a missing value returns the String.Empty default.
    ''' </summary>
    Private Function GetRegistryString(ByVal keyName As String, ByVal valueName As String) As String
        Dim returnedValue As String

        Try
            returnedValue = Registry.GetValue(keyName, valueName, String.Empty).ToString

            If returnedValue Is DBNull.Value Then
                returnedValue = String.Empty
            End If

            Return returnedValue
        Catch ex As Exception
            ' do nothing
        End Try

        Return String.Empty
    End Function

    ''' <summary>
    ''' Acts only when REG_PATH can be opened; that key is closed at once, the tree removed is
    ''' REG_GRIDLAUNCHER under REG_SELSAVAN_PATH, and a failed delete is ignored.
    ''' </summary>
    Private Sub DeleteRootKey()
        ' Deletes the application's entire registry key under HKCU
        ' Note it doesn't delete the parent key as that folder may contain other settings as well

        Dim regKey As RegistryKey

        regKey = Registry.CurrentUser.OpenSubKey(REG_PATH, True)
        If Not regKey Is Nothing Then
            regKey.Close()
            regKey = Registry.CurrentUser.OpenSubKey(REG_SELSAVAN_PATH, True)
            If Not regKey Is Nothing Then
                Try
                    regKey.DeleteSubKeyTree(REG_GRIDLAUNCHER)
                Catch ex As Exception
                    ' do nothing
                End Try
                regKey.Close()

            End If

        End If

    End Sub

    Public ReadOnly Property MyDocuments() As String
        Get
            Dim myDocumentsText As String = FileIO.SpecialDirectories.MyDocuments
            If myDocumentsText Is DBNull.Value Then
                Return String.Empty
            Else
                Return myDocumentsText
            End If
        End Get
    End Property

    ''' <summary>
    ''' Search order is the My Documents full-install folder, then the demo folder, then the stored
    ''' setting, so a stored folder is used only when neither My Documents folder exists.
    ''' </summary>
    Public Property HardwareSettingsFolder() As String
        Get
            Dim returnedHardwareSettingsFolder As String
            Dim theEnvironmentHardwareSettingsFolder As String

            If m_HardwareSettingsFolder.Determined = False Then

                ' if my documents exists, check the grid and grid-demo sub folders
                theEnvironmentHardwareSettingsFolder = Path.Combine(MyDocuments, MY_DOCUMENT_GRID_FULL_FOLDER)
                If Directory.Exists(theEnvironmentHardwareSettingsFolder) = True Then
                    ' Full version exists
                    m_HardwareSettingsFolder.Value = theEnvironmentHardwareSettingsFolder
                Else
                    ' Now try demo version
                    theEnvironmentHardwareSettingsFolder = Path.Combine(MyDocuments, MY_DOCUMENT_GRID_DEMO_FOLDER)
                    If Directory.Exists(theEnvironmentHardwareSettingsFolder) = True Then
                        ' Demo version exists
                        m_HardwareSettingsFolder.Value = theEnvironmentHardwareSettingsFolder
                    Else
                        ' Finally check setting for hardware settings is valid

                        returnedHardwareSettingsFolder = Me.GetASetting(REG_SETTING_HARDWARESETTINGSFOLDER, String.Empty)
                        ' Directory.Exists is False for empty text, so an empty stored setting
                        ' leaves Value unassigned and the getter returns String.Empty.
                        If Directory.Exists(returnedHardwareSettingsFolder) = True Then
                            m_HardwareSettingsFolder.Value = returnedHardwareSettingsFolder
                        End If

                    End If
                End If
            End If

            If m_HardwareSettingsFolder.Value Is Nothing Then
                Return String.Empty
            Else
                Return m_HardwareSettingsFolder.Value
            End If
        End Get
        Set(ByVal value As String)
            ' Folders that do not exist are ignored silently; the setter raises no error and keeps
            ' the previous value.
            If Directory.Exists(value) = True Then
                m_HardwareSettingsFolder.Value = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Prefers the stored path if that file exists; otherwise builds the default from
    ''' HardwareSettingsFolder without checking it exists, so a missing file only shows up in Valid.
    ''' With no folder found, Path.Combine gives just "hardware_settings_config.xml", a relative
    ''' path.
    ''' </summary>
    Public Property HardwareSettingsConfigPath() As String
        Get
            Dim returnedHardwareSettingConfigPath As String

            If m_HardwareSettingsConfigPath.Determined = False Then

                returnedHardwareSettingConfigPath = Me.GetASetting(REG_SETTING_HARDWARESETTINGSCONFIGPATH, String.Empty)

                If File.Exists(returnedHardwareSettingConfigPath) = False Then    ' Zeros out any invalid (non existant) setting
                    returnedHardwareSettingConfigPath = String.Empty
                End If

                If returnedHardwareSettingConfigPath = String.Empty Then
                    ' Default to within the my documents folder
                    returnedHardwareSettingConfigPath = Path.Combine(Me.HardwareSettingsFolder, HARDWARE_SETTINGS_CONFIG_FILENAME)
                End If

                ' Assign results from above which are used regardless
                m_HardwareSettingsConfigPath.Value = returnedHardwareSettingConfigPath

            End If
            Return m_HardwareSettingsConfigPath.Value
        End Get
        Set(ByVal value As String)
            ' Only existing files are accepted, so the setter cannot point the path at a file that
            ' will be created later.
            If File.Exists(value) = True Then
                m_HardwareSettingsConfigPath.Value = value
            End If
        End Set
    End Property

    Public ReadOnly Property HardwareSettingsConfigFilename() As String
        Get
            Return HARDWARE_SETTINGS_CONFIG_FILENAME
        End Get
    End Property

    ''' <summary>
    ''' Same order as the config path: the stored setting if its file exists, else the unchecked
    ''' default inside HardwareSettingsFolder.
    ''' </summary>
    Public Property HardwareSettingsInfoPath() As String
        Get
            Dim returnedHardwareSettingInfoPath As String

            If m_HardwareSettingsInfoPath.Determined = False Then
                returnedHardwareSettingInfoPath = Me.GetASetting(REG_SETTING_HARDWARESETTINGSINFOPATH, String.Empty)

                If File.Exists(returnedHardwareSettingInfoPath) = False Then    ' Zeros out any invalid (non existant) setting
                    returnedHardwareSettingInfoPath = String.Empty
                End If

                If returnedHardwareSettingInfoPath = String.Empty Then
                    ' Default to within the my documents folder
                    returnedHardwareSettingInfoPath = Path.Combine(Me.HardwareSettingsFolder, HARDWARE_SETTINGS_INFO_FILENAME)
                End If

                ' Assign results from above which are used regardless
                m_HardwareSettingsInfoPath.Value = returnedHardwareSettingInfoPath
            End If

            Return m_HardwareSettingsInfoPath.Value
        End Get
        Set(ByVal value As String)
            If File.Exists(value) = True Then
                m_HardwareSettingsInfoPath.Value = value
            End If
        End Set
    End Property

    Public ReadOnly Property HardwareSettingsInfoFilename() As String
        Get
            Return HARDWARE_SETTINGS_INFO_FILENAME
        End Get
    End Property

    ''' <summary>
    ''' Tries six sources in order and keeps the first candidate that exists as a file; if none
    ''' does, Value is set to String.Empty, unlike HardwareSettingsFolder which leaves Value
    ''' unassigned.
    ''' </summary>
    Public Property GRIDExePath() As String
        Get
            Dim returnedGRIDExeLocation As String
            Dim possibleGridExeLocationRoot As String
            Dim GRIDRegKey As RegistryKey
            Dim valueName As String

            If m_GRIDExePath.Determined = False Then

                ' Level 1 - Check in settings
                returnedGRIDExeLocation = Me.GetASetting(REG_SETTING_GRIDEXECUTABLELOCATION, String.Empty)

                ' File.Exists is False for empty text, so an absent stored setting falls through
                ' to the next level the same way as a stale one.
                If File.Exists(returnedGRIDExeLocation) = False Then
                    returnedGRIDExeLocation = String.Empty   ' Zeros out any invalid (non existant) Config files
                End If

                If returnedGRIDExeLocation = String.Empty Then

                    ' Level 2 - Check in HKLM\Software\CodeMasters\GRID  PATH_APPLICATION
                    possibleGridExeLocationRoot = GetRegistryString(REG_PATH_FULL_INSTALL_LOCATION_PATH_KEY, REG_PATH_FULL_INSTALL_LOCATION_PATH_VALUE_NAME)
                    ' These install values are treated as folders and get the executable file name
                    ' appended, whereas the GDFBinaryPath values are checked as complete file
                    ' paths.
                    returnedGRIDExeLocation = Path.Combine(possibleGridExeLocationRoot, GRID_EXECUTABLE_FILENAME) ' Add exe filename to the end of returned folder path

                    If File.Exists(returnedGRIDExeLocation) = False Then
                        returnedGRIDExeLocation = String.Empty ' Zeros out any invalid (non existant) settings
                    End If

                End If

                If returnedGRIDExeLocation = String.Empty Then
                    ' Level 3 - Check in HKLM\Software\Microsoft\Windows\CurrentVersion\GameUX\GamesToFindOnWindowsUpgrade\GRID - GDFBinaryPath
                    returnedGRIDExeLocation = GetRegistryString(REG_PATH_FULL_GDF_BINARY_PATH_KEY, REG_PATH_FULL_GDF_BINARY_PATH_VALUE_NAME)

                    If File.Exists(returnedGRIDExeLocation) = False Then
                        returnedGRIDExeLocation = String.Empty ' Zeros out any invalid (non existant) settings
                    End If

                End If

                If returnedGRIDExeLocation = String.Empty Then
                    ' Level 4 - Check HKLM\Software\Microsoft\Windows\CurrentVersion\Uninstall\{3C850287-4CD5-4FAD-BE39-A4AF7851A7C6}\InstallLocation (demo registry key)
                    possibleGridExeLocationRoot = GetRegistryString(REG_PATH_DEMO_INSTALL_LOCATION_PATH_KEY, REG_PATH_DEMO_INSTALL_LOCATION_PATH_VALUE_NAME)
                    returnedGRIDExeLocation = Path.Combine(possibleGridExeLocationRoot, GRID_EXECUTABLE_FILENAME) ' Add exe filename to the end of returned folder path

                    If File.Exists(returnedGRIDExeLocation) = False Then
                        returnedGRIDExeLocation = String.Empty ' Zeros out any invalid (non existant) settings
                    End If

                End If

                If returnedGRIDExeLocation = String.Empty Then
                    ' Level 5 - Check HKLM\Software\Microsoft\Windows\CurrentVersion\GameUX\GamesToFindOnWindowsUpgrade\{D09FD5D2-A42B-4C08-A710-FB6BD66C67AF}\GDFBinaryPath
                    returnedGRIDExeLocation = GetRegistryString(REG_PATH_DEMO_GDF_BINARY_PATH_KEY, REG_PATH_DEMO_GDF_BINARY_PATH_VALUE_NAME)

                    If File.Exists(returnedGRIDExeLocation) = False Then
                        returnedGRIDExeLocation = String.Empty ' Zeros out any invalid (non existant) settings
                    End If

                End If

                If returnedGRIDExeLocation = String.Empty Then
                    ' Level 6 - Check HKCU\Software\Microsoft\Windows\ShellNoRoam\MUICache\  Look for "GRID Executable"
                    ' Note the above is considered a last-ditch method because there could be many GRID.exe entries in here

                    GRIDRegKey = Registry.CurrentUser.OpenSubKey(REG_PATH_MUICACHE_KEY, False)
                    If GRIDRegKey Is Nothing = False Then
                        ' Value names are tested in order; the first whose data matches and whose
                        ' name is an existing file wins, and later matches are not looked at.
                        For Each valueName In GRIDRegKey.GetValueNames
                            ' GetRegistryString needs the hive-qualified key name, so
                            ' Registry.CurrentUser.Name is prefixed to the relative path opened
                            ' above.
                            If GetRegistryString(Registry.CurrentUser.Name & "\" & REG_PATH_MUICACHE_KEY, valueName) = REG_PATH_MUICACHE_DATA_VALUE Then
                                If File.Exists(valueName) = True Then
                                    returnedGRIDExeLocation = valueName  ' Must point to a valid application
                                    Exit For
                                End If
                            End If
                        Next
                        GRIDRegKey.Close()
                    End If
                End If

                ' The final check repeats File.Exists, so only an existing file or String.Empty is
                ' stored.
                If returnedGRIDExeLocation <> String.Empty AndAlso File.Exists(returnedGRIDExeLocation) = True Then
                    m_GRIDExePath.Value = returnedGRIDExeLocation
                Else
                    m_GRIDExePath.Value = String.Empty
                End If
            End If

            Return m_GRIDExePath.Value
        End Get
        Set(ByVal value As String)
            If File.Exists(value) = True Then
                m_GRIDExePath.Value = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Appends ".bak" to whatever HardwareSettingsConfigPath returns, so reading it may run that
    ''' property's discovery; e.g. folder\hardware_settings_config.xml gives
    ''' folder\hardware_settings_config.xml.bak.
    ''' </summary>
    Public ReadOnly Property HardwareSettingsConfigBackupPath() As String
        Get
            Return Me.HardwareSettingsConfigPath & ".bak"
        End Get
    End Property

    Public Property CloseLauncherWhenStartingGRID() As Boolean
        Get
            With m_CloseLauncherWhenStartingGRID
                If .Determined = False Then
                    Try
                        ' With nothing stored, the default text "False" converts to False; an
                        ' empty string from a failed read makes CBool throw, and the catch also
                        ' yields False.
                        .Value = CBool(Me.GetASetting(REG_SETTING_CLOSELAUNCHERWHENSTARTINGGRID, False.ToString))
                    Catch Excep As Exception
                        .Value = False
                    End Try
                End If

                Return .Value
            End With
        End Get
        Set(ByVal value As Boolean)
            With m_CloseLauncherWhenStartingGRID
                .Value = value
            End With
        End Set
    End Property

    Public Property GRIDProcessPriority() As System.Diagnostics.ProcessPriorityClass
        Get
            With m_GRIDProcessPriorty
                If .Determined = False Then
                    Try
                        ' The stored text is the enum's integer, e.g. "32" for Normal; text that
                        ' cannot convert throws in CType and falls back to Normal.
                        .Value = CType(Me.GetASetting(REG_SETTING_GRIDPROCESSPRIORITY, CInt(ProcessPriorityClass.Normal).ToString), ProcessPriorityClass)
                    Catch Excep As Exception
                        .Value = ProcessPriorityClass.Normal
                    End Try
                End If

                Return .Value
            End With
        End Get
        Set(ByVal value As ProcessPriorityClass)
            With m_GRIDProcessPriorty
                .Value = value
            End With
        End Set
    End Property

    Public Property GRIDProcessProcessor() As Int32
        Get
            With m_GRIDProcessProcessor
                If .Determined = False Then
                    Try
                        ' A stored number below 1 or above the machine's processor count is
                        ' replaced by 1, e.g. "6" on a four-processor machine reads back as 1.
                        .Value = CInt(Me.GetASetting(REG_SETTING_GRIDPROCESSPROCESSOR, "1"))
                        If .Value < 1 OrElse .Value > Environment.ProcessorCount Then
                            .Value = 1
                        End If
                    Catch Excep As Exception
                        .Value = 1
                    End Try
                End If

                Return .Value
            End With
        End Get
        Set(ByVal value As Integer)
            With m_GRIDProcessProcessor
                ' Out-of-range values are dropped without error, so the getter's range of 1 to
                ' ProcessorCount also holds for set values.
                If value >= 1 And value <= Environment.ProcessorCount Then
                    .Value = value
                End If

            End With
        End Set
    End Property

    Public Property AutomaticUpdates() As enumBooleanTriState
        Get
            With m_AutomaticUpdates
                If .Determined = False Then
                    Try
                        ' When nothing is stored, NotSpecified's number is converted. Text that is not
                        ' numeric gives NotSpecified.
                        .Value = CType(Me.GetASetting(REG_SETTING_AUTOMATICUPDATES, CInt(enumBooleanTriState.NotSpecified).ToString), enumBooleanTriState)
                    Catch Excep As Exception
                        .Value = enumBooleanTriState.NotSpecified
                    End Try
                End If

                Return .Value
            End With
        End Get
        Set(ByVal value As enumBooleanTriState)
            With m_AutomaticUpdates
                ' NotSpecified is refused, so the setter can never move the value back to
                ' NotSpecified.
                If value <> enumBooleanTriState.NotSpecified Then
                    .Value = value
                End If

            End With
        End Set
    End Property

    Public Property UpdateURL() As String
        Get
            With m_UpdateURL
                If .Determined = False Then
                    Try
                        ' The built-in URL doubles as the read default and is returned when
                        ' nothing is stored; a failed registry read gives String.Empty from
                        ' GetASetting rather than throwing, so the catch is not the path for
                        ' registry failures.
                        .Value = Me.GetASetting(REG_SETTING_UPDATEURL, APPLICATION_UPDATE_DEFINITION_URL)
                    Catch Excep As Exception
                        .Value = APPLICATION_UPDATE_DEFINITION_URL
                    End Try
                End If

                Return .Value
            End With
        End Get
        Set(ByVal value As String)
            With m_UpdateURL
                ' Any text is accepted here, including an empty string; unlike the path setters,
                ' nothing is checked.
                .Value = value
            End With
        End Set
    End Property

End Class
