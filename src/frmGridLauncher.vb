' Runs a launcher window for the GRID executable. It reads two hardware-settings XML documents: an
' info file that fills the card, resolution and refresh-rate lists, and a config file whose values
' become the "Current" profile. Named profiles come from the current-user registry and appear one
' per tab, followed by a trailing "New Profile" tab. Control values are copied into the profile of
' the tab being left (tracked by m_CurrentTabIndex) and out of the profile of the tab being
' entered. m_IgnoreEvents stops the Selecting handler during programmatic tab changes. Launching
' validates the controls, backs up the config once, writes the shown profile into it and then
' starts or switches to the process, and profiles are saved to the registry on close.
Imports Microsoft.Win32
Imports System.Xml
Imports System.IO

Public Class frmGridLauncher

    ''' <summary>
    ''' Show command passed to ShowWindowAsync to restore a window that IsIconic reports as
    ''' minimised, before it is brought forward.
    ''' </summary>
    Private Const SW_RESTORE As Integer = 9
    Private Declare Function IsIconic Lib "user32" (ByVal hWnd As IntPtr) As Boolean
    Private Declare Function ShowWindowAsync Lib "user32" (ByVal hWnd As IntPtr, ByVal nCmdShow As Integer) As Boolean
    ''' <summary>
    ''' BringWindowToTop and SetForegroundWindow are used together in SwitchToExistingGRIDCopy,
    ''' after the restore, to raise an already running window.
    ''' </summary>
    Private Declare Function BringWindowToTop Lib "user32" (ByVal hwnd As Integer) As Integer
    Private Declare Function SetForegroundWindow Lib "user32" (ByVal hwnd As Integer) As Integer

    Private Const SWP_NOMOVE As Integer = 2
    Private Const SWP_NOSIZE As Integer = 1
    ''' <summary>
    ''' Combines SWP_NOMOVE (2) and SWP_NOSIZE (1) into 3, a flag set that keeps a window's position
    ''' and size.
    ''' </summary>
    Private Const FLAGS As Integer = SWP_NOMOVE Or SWP_NOSIZE
    Private Const HWND_TOPMOST As Integer = -1
    Private Const HWND_NOTOPMOST As Integer = -2
    Private Const SWP_NOZORDER As Integer = &H4
    Private Const SWP_SHOWWINDOW As Integer = &H40

    ''' <summary>
    ''' Called in LaunchGRID with hWndInsertAfter 0 and uFlags 0, so the new window is both moved
    ''' and resized to the four window up-down values.
    ''' </summary>
    Private Declare Function SetWindowPos Lib "user32" ( _
        ByVal hWnd As Integer, _
        ByVal hWndInsertAfter As Integer, _
        ByVal X As Integer, _
        ByVal Y As Integer, _
        ByVal Width As Integer, _
        ByVal Height As Integer, _
        ByVal uFlags As UInt32 _
    ) As Boolean

    ''' <summary>
    ''' SelectedResolution splits the combo text on this separator with text comparison.
    ''' FormatResolutionComboText writes " x " with spaces around it, and the getter trims those
    ''' spaces away.
    ''' </summary>
    Private Const RESOLUTION_SEPARATOR As String = "x"
    ''' <summary>
    ''' Caption of the trailing tab that creates profiles. Create, rename and copy all reject a
    ''' profile name equal to it, so it can never collide with a real profile tab.
    ''' </summary>
    Private Const NEW_PROFILE_TAB_CAPTION As String = "New Profile"
    ''' <summary>
    ''' Name given to the profile built from the config file. Because that profile is added to
    ''' m_Profiles before LoadProfiles runs, a registry profile with the same name is skipped.
    ''' </summary>
    Private Const DEFAULT_PROFILE_NAME As String = "Current"


    ''' <summary>
    ''' In-memory config document. WriteToHardwareSettingsConfigFile saves the shown profile into it
    ''' and then writes it back to HardwareSettingsConfigPath.
    ''' </summary>
    Private m_HardwareSettingsConfig As XmlDocument
    ''' <summary>
    ''' Source of the graphics_card, resolution and refreshRate elements that the selection helpers
    ''' query by XPath.
    ''' </summary>
    Private m_HardwareSettingsInfo As XmlDocument
    ''' <summary>
    ''' Profiles keyed by name, which must match the tab captions. It is recreated on every
    ''' SetupForm and rebuilt from the tab tags after a rename, because the key is the name.
    ''' </summary>
    Private m_Profiles As Dictionary(Of String, clsProfile)
    ''' <summary>
    ''' Index of the tab whose profile the controls are showing. SaveCurrentProfile writes into it
    ''' only when it is in range and not the last tab, and -1 means no profile is tracked.
    ''' </summary>
    Private m_CurrentTabIndex As Integer = 0
    ''' <summary>
    ''' Set around programmatic tab changes so that tabProfiles_Selecting neither saves nor loads
    ''' profiles, nor prompts for a new profile.
    ''' </summary>
    Private m_IgnoreEvents As Boolean = False
    ''' <summary>
    ''' Set either by the banner's AnimationFinished event or after a wait of up to five seconds.
    ''' Until it is set, FormClosing cancels every close.
    ''' </summary>
    Private m_FirstAnimationFinished As Boolean = False
    ''' <summary>
    ''' Tab that was right-clicked, used as the target of the popup's rename, copy and delete. It is
    ''' cleared when the click lands on the first or the last tab.
    ''' </summary>
    Private m_MouseOverTab As TabPage = Nothing

    ''' <summary>
    ''' Runs at Load, before any settings are read. It fills the fixed lists, takes the gamma range
    ''' from clsProfile and disables every control, links included, until
    ''' CheckAutomaticUpdateSettings enables them.
    ''' </summary>
    Private Sub InitialiseForm()
        FillAspectRatioCombo()
        FillPriorityCombo()
        FillProcessorCombo()
        Me.Text = My.Application.Info.Title & " v" & My.Application.Info.Version.ToString()
        panelDesignerHidder.Visible = Not SHOW_BANNERS
        With udGamma
            .Minimum = clsProfile.GAMMA_MINIMUM_VALUE
            .Maximum = clsProfile.GAMMA_MAXIMUM_VALUE
        End With
        SetAllControlStates(False)
    End Sub

    ''' <summary>
    ''' With valid settings, the form is fully loaded. Otherwise the settings dialog opens, and it
    ''' calls SetupForm itself when accepted. Shown passes False so the controls stay locked until
    ''' the update check has run.
    ''' </summary>
    Private Sub StartUp(Optional ByVal enabledControls As Boolean = True)
        If Settings.Valid() Then
            SetupForm(enabledControls)
        Else
            DisplaySettingsScreen()
        End If
    End Sub

    ''' <summary>
    ''' The info file must load first. The config file's SetControlsFromProfile selects the
    ''' resolution and refills the refresh rates, and both look up elements in
    ''' m_HardwareSettingsInfo.
    ''' </summary>
    Private Sub LoadConfigFiles()
        LoadHardwareSettingsInfo()
        LoadHardwareSettingsConfig()
    End Sub

    ''' <summary>
    ''' Each subkey under Profiles becomes a clsProfile. The demo path is read only when REG_PATH
    ''' has no Profiles key. For duplicate names, including "Current" added from the config, the
    ''' first one wins. This must run after LoadHardwareSettingsConfig, which recreates m_Profiles.
    ''' </summary>
    Private Sub LoadProfiles()
        Dim regRoot As RegistryKey = Registry.CurrentUser.OpenSubKey(REG_PATH & "\Profiles")
        If regRoot Is Nothing Then regRoot = Registry.CurrentUser.OpenSubKey(REG_PATH_DEMO & "\Profiles")
        If regRoot IsNot Nothing Then
            Dim profile As clsProfile
            For Each profileName As String In regRoot.GetSubKeyNames()
                Dim regProfile As RegistryKey = regRoot.OpenSubKey(profileName, False)
                If regProfile IsNot Nothing Then
                    profile = New clsProfile(regProfile)
                    ' The key is closed as soon as the constructor returns, so clsProfile has to
                    ' read everything it needs inside the constructor.
                    regProfile.Close()
                    If Not m_Profiles.ContainsKey(profile.Name) Then
                        m_Profiles.Add(profile.Name, profile)
                    End If
                End If
            Next
            regRoot.Close()
        End If
    End Sub

    ''' <summary>
    ''' Index 0, "Normal", is the starting choice. SetControlsFromProfile later assigns the
    ''' profile's aspect ratio through the combo's Text.
    ''' </summary>
    Private Sub FillAspectRatioCombo()
        With cboAspectRatio.Items
            .Clear()
            .Add("Normal")
            .Add("4:3")
            .Add("5:4")
            .Add("16:9")
            .Add("16:10")
            .Add("5:3")
        End With
        cboAspectRatio.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The enum values themselves are the items. SelectedGRIDProcessPriority converts the selected
    ''' item back with CInt, and GetCommonControlSettings selects an item by value.
    ''' </summary>
    Private Sub FillPriorityCombo()
        With cboPriority.Items
            .Clear()
            .Add(ProcessPriorityClass.RealTime)
            .Add(ProcessPriorityClass.High)
            .Add(ProcessPriorityClass.AboveNormal)
            .Add(ProcessPriorityClass.BelowNormal)
            .Add(ProcessPriorityClass.Normal)
            .Add(ProcessPriorityClass.Idle)
        End With
    End Sub

    ''' <summary>
    ''' Processors are numbered from 1, so four logical processors give the items 1 to 4. LaunchGRID
    ''' subtracts 1 to get the zero-based IdealProcessor.
    ''' </summary>
    Private Sub FillProcessorCombo()
        With cboProcessor.Items
            .Clear()
            For processor As Integer = 1 To Environment.ProcessorCount
                .Add(processor)
            Next
        End With
    End Sub

    ''' <summary>
    ''' The lists fill in dependent order: cards, then the resolutions of the selected card, then
    ''' the rates of the selected resolution. Any exception, such as a missing file, bad XML or a
    ''' non-numeric width, is swallowed without a message, leaving the lists partly filled or empty.
    ''' </summary>
    Private Sub LoadHardwareSettingsInfo()
        If Settings.HardwareSettingsInfoPath <> String.Empty Then
            Try
                m_HardwareSettingsInfo = New XmlDocument()
                With m_HardwareSettingsInfo
                    .Load(Settings.HardwareSettingsInfoPath)
                    FillGraphicsCardCombo()
                    FillResolutionCombo()
                    FillRefreshRateCombo()
                End With
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub FillGraphicsCardCombo()
        With cboGraphicsCard.Items
            .Clear()
            For Each elementCard As XmlElement In m_HardwareSettingsInfo.DocumentElement.SelectNodes("graphics_card")
                .Add(elementCard.GetAttribute("name"))
            Next
            ' Setting SelectedIndex raises cboGraphicsCard_SelectedIndexChanged, which also
            ' refills the resolution and refresh-rate lists for this card.
            If .Count > 0 Then cboGraphicsCard.SelectedIndex = 0
        End With
    End Sub

    ''' <summary>
    ''' Lists the selected card's resolution elements as "W x H" text, so width 1280 and height 1024
    ''' becomes "1280 x 1024". A non-numeric attribute makes CInt throw to the caller.
    ''' </summary>
    Private Sub FillResolutionCombo()
        With cboResolution
            With .Items
                .Clear()
                If SelectedGraphicsCardElement() IsNot Nothing Then
                    For Each elementResolution As XmlElement In SelectedGraphicsCardElement.SelectNodes("resolution")
                        .Add(FormatResolutionComboText(CInt(elementResolution.GetAttribute("width")), CInt(elementResolution.GetAttribute("height"))))
                    Next
                End If
                ' Selecting the first entry raises cboResolution_SelectedIndexChanged, which
                ' refreshes the rate list and the window limits.
                If .Count > 0 Then cboResolution.SelectedIndex = 0
            End With
        End With
    End Sub

    Private Function FormatResolutionComboText(ByVal width As Integer, ByVal height As Integer) As String
        Return width.ToString() & " x " & height.ToString
    End Function

    Private Function FormatResolutionComboText(ByVal size As Size) As String
        Return FormatResolutionComboText(size.Width, size.Height)
    End Function

    ''' <summary>
    ''' Keeps the earlier rate when the new resolution offers it. For example, text "60" with rates
    ''' 50, 60 and 75 selects index 1. After Clear, SelectedIndex is -1, so that value still being
    ''' -1 after the loop means there was no match, and the first rate is then chosen.
    ''' </summary>
    Private Sub FillRefreshRateCombo()
        Dim existingText As String = cboRefreshRate.Text
        With cboRefreshRate.Items
            .Clear()
            If SelectedResolutionElement() IsNot Nothing Then
                For Each elementRefreshRate As XmlElement In SelectedResolutionElement.SelectNodes("refreshRate")
                    .Add(elementRefreshRate.GetAttribute("rate"))
                    If (elementRefreshRate.GetAttribute("rate") = existingText) Then
                        cboRefreshRate.SelectedIndex = .Count - 1
                    End If
                Next
                If .Count > 0 And cboRefreshRate.SelectedIndex = -1 Then cboRefreshRate.SelectedIndex = 0
            End If
        End With
    End Sub

    ''' <summary>
    ''' Caps the window up-downs at the selected resolution, which is 0 x 0 when the text does not
    ''' parse.
    ''' </summary>
    Private Sub SetWindowPositionLimits()
        Dim size As Size = SelectedResolution()
        udWindowLeft.Maximum = size.Width
        udWindowTop.Maximum = size.Height
        ' Math.Max stops the width maximum from falling below the control's minimum, for example
        ' with a 0 x 0 resolution.
        udWindowWidth.Maximum = Math.Max(size.Width, udWindowWidth.Minimum)
        udWindowHeight.Maximum = Math.Max(size.Height, udWindowWidth.Height)
    End Sub

    ''' <summary>
    ''' Recreates m_Profiles, so any registry profiles have to be added after this runs. On an empty
    ''' path or a load failure, a message is shown, m_Profiles stays empty and DefaultProfile is not
    ''' assigned here.
    ''' </summary>
    Private Sub LoadHardwareSettingsConfig()
        m_Profiles = New Dictionary(Of String, clsProfile)
        If Settings.HardwareSettingsConfigPath <> String.Empty Then
            Try
                m_HardwareSettingsConfig = New XmlDocument()
                With m_HardwareSettingsConfig
                    .Load(Settings.HardwareSettingsConfigPath)
                    DefaultProfile = New clsProfile(DEFAULT_PROFILE_NAME, m_HardwareSettingsConfig)
                    m_Profiles.Add(DefaultProfile.Name, DefaultProfile)
                    SetControlsFromProfile(DefaultProfile)
                End With
            Catch ex As Exception
                MsgBox("Failed to load hardware settings config file: " & ex.Message)
            End Try
        Else
            MsgBox("Cannot find hardware settings config at expected location '" & Settings.HardwareSettingsConfigPath & "'")
        End If
    End Sub

    ''' <summary>
    ''' Finds the first graphics_card element whose name attribute equals the selected item's text.
    ''' Returns Nothing when no card is selected.
    ''' </summary>
    Private Function SelectedGraphicsCardElement() As XmlNode
        If cboGraphicsCard.SelectedItem IsNot Nothing Then
            Return m_HardwareSettingsInfo.DocumentElement.SelectSingleNode("graphics_card[@name = '" & cboGraphicsCard.SelectedItem.ToString() & "']")
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Typed text is tried before the selected item. "59.94" is numeric and CInt rounds it to 60. A
    ''' result of 0 means neither source is numeric, and ValidateSettings reports that as no refresh
    ''' rate.
    ''' </summary>
    Private Function SelectedRefreshRate() As Integer
        If cboRefreshRate.Text <> "" AndAlso IsNumeric(cboRefreshRate.Text) Then
            Return CInt(cboRefreshRate.Text)
        ElseIf cboRefreshRate.SelectedItem IsNot Nothing AndAlso IsNumeric(cboRefreshRate.SelectedItem) Then
            Return CInt(cboRefreshRate.SelectedItem.ToString())
        End If
        Return 0
    End Function

    ''' <summary>
    ''' The selected enum item goes through CInt and is implicitly converted back to
    ''' ProcessPriorityClass. With nothing selected, the result is Normal.
    ''' </summary>
    Private Function SelectedGRIDProcessPriority() As ProcessPriorityClass
        If cboPriority.SelectedItem IsNot Nothing Then
            Return CInt(cboPriority.SelectedItem)
        End If
        Return ProcessPriorityClass.Normal
    End Function

    ''' <summary>
    ''' Defaults to the first processor, which LaunchGRID turns into IdealProcessor 0.
    ''' </summary>
    Private Function SelectedGRIDProcessProcessor() As Integer
        If cboProcessor.SelectedItem IsNot Nothing Then
            Return CInt(cboProcessor.SelectedItem)
        End If
        Return 1
    End Function

    Private Function SelectedResolutionElement() As XmlNode
        Dim elementCard As XmlNode = SelectedGraphicsCardElement()
        If elementCard IsNot Nothing Then
            Dim resolution As Size = SelectedResolution()
            If resolution <> Nothing Then
                Return elementCard.SelectSingleNode("resolution[@width=" & resolution.Width & " and @height=" & resolution.Height & "]")
            End If
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Reads one value under REG_PATH. The default is returned when either the key or the value is
    ''' missing. Unlike LoadProfiles, there is no fallback to the demo path.
    ''' </summary>
    Private Function GetASetting(ByVal name As String, ByVal defaultValue As String) As String
        Dim regSettings As RegistryKey = Registry.CurrentUser.OpenSubKey(REG_PATH)
        If regSettings IsNot Nothing Then
            GetASetting = regSettings.GetValue(name, defaultValue).ToString()
            regSettings.Close()
        Else
            GetASetting = defaultValue
        End If
    End Function

    ''' <summary>
    ''' Opens REG_PATH writable and creates it when absent. If the key still cannot be obtained,
    ''' nothing is written and no error is raised.
    ''' </summary>
    Private Sub SaveASetting(ByVal name As String, ByVal value As String)
        Dim regSettings As RegistryKey = Registry.CurrentUser.OpenSubKey(REG_PATH, True)
        If regSettings Is Nothing Then
            regSettings = Registry.CurrentUser.CreateSubKey(REG_PATH, RegistryKeyPermissionCheck.ReadWriteSubTree)
        End If
        If regSettings IsNot Nothing Then
            regSettings.SetValue(name, value)
            regSettings.Close()
        End If
    End Sub

    ''' <summary>
    ''' Takes a full key path that includes the hive name. Registry.GetValue returns Nothing for a
    ''' missing key, and the resulting ToString exception is caught, so the result is String.Empty.
    ''' </summary>
    Private Function GetRegistryString(ByVal keyName As String, ByVal valueName As String) As String
        Try
            Return Registry.GetValue(keyName, valueName, String.Empty).ToString()
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Drops and rewrites the whole Profiles subtree, so deleted or renamed profiles leave no stale
    ''' subkeys behind. DeleteSubKeyTree throws when the subtree does not exist yet, as on a first
    ''' save, and that is ignored. Profiles are always written under REG_PATH, even when they were
    ''' read from the demo path.
    ''' </summary>
    Private Sub SaveAllProfiles()
        If m_Profiles IsNot Nothing Then
            Dim regRoot As RegistryKey = Registry.CurrentUser.OpenSubKey(REG_PATH, True)
            If regRoot Is Nothing Then regRoot = Registry.CurrentUser.CreateSubKey(REG_PATH, RegistryKeyPermissionCheck.ReadWriteSubTree)
            Try
                regRoot.DeleteSubKeyTree("Profiles")
            Catch ex As Exception
                'do nothing
            End Try
            Dim regProfiles As RegistryKey = regRoot.CreateSubKey("Profiles")
            For Each profile As clsProfile In m_Profiles.Values
                profile.Save(regProfiles)
            Next
            regProfiles.Close()
            regRoot.Close()
        End If
    End Sub

    ''' <summary>
    ''' Checks resolution, then refresh rate, then aspect ratio, and stops at the first failure,
    ''' focusing that control. For example, text "1280" splits into one part, giving 0 x 0 and the
    ''' resolution message.
    ''' </summary>
    Private Function ValidateSettings() As Boolean
        Dim resolution As Size = SelectedResolution()
        If resolution.Width <= 0 OrElse SelectedResolution.Height <= 0 Then
            MsgBox("Invalid screen resolution selected", MsgBoxStyle.Exclamation)
            cboResolution.Focus()
            Return False
        ElseIf SelectedRefreshRate() = 0 Then
            MsgBox("No refresh rate selected", MsgBoxStyle.Exclamation)
            cboRefreshRate.Focus()
            Return False
        ElseIf cboAspectRatio.SelectedItem Is Nothing Then
            MsgBox("No aspect ratio selected", MsgBoxStyle.Exclamation)
            cboAspectRatio.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' A copy is made only when no backup file exists. The backup therefore keeps the config as it
    ''' was before the launcher's first write, which Restore Defaults can bring back. A failed copy
    ''' returns False, and the launch stops.
    ''' </summary>
    Private Function BackupHardwareSettingsConfigFile() As Boolean
        If Not File.Exists(Settings.HardwareSettingsConfigBackupPath) Then
            Try
                File.Copy(Settings.HardwareSettingsConfigPath, Settings.HardwareSettingsConfigBackupPath)
                Return True
            Catch ex As Exception
                MsgBox("Failed to back up the hardware settings config file before saving changes due to the following error:" & vbNewLine & vbNewLine & ex.Message & vbNewLine & vbNewLine & _
                      vbNewLine & vbNewLine & "[Note: If this error persists, a manual backup can be made.  Just make a copy of " & vbNewLine & "the 'hardware_settings_config.xml' and rename it to 'hardware_settings_config.xml.bak']", _
                      MsgBoxStyle.Exclamation, "Backup Failed")
                Return False
            End Try
        End If
        Return True
    End Function

    ''' <summary>
    ''' The shown profile is written into the loaded document, and the document is then saved over
    ''' the config path. Any exception from either step is reported, and False is returned.
    ''' </summary>
    Private Function WriteToHardwareSettingsConfigFile() As Boolean
        If m_HardwareSettingsConfig IsNot Nothing Then
            With m_HardwareSettingsConfig.DocumentElement
                Try
                    CurrentProfile.Save(m_HardwareSettingsConfig)
                    m_HardwareSettingsConfig.Save(Settings.HardwareSettingsConfigPath)
                    Return True
                Catch ex As Exception
                    MsgBox("Failed to write to the hardware settings config file due to the following error:" & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Exclamation)
                End Try
            End With
            Return False
        End If
    End Function

    ''' <summary>
    ''' The suggested name counts the existing profiles, so with 2 profiles it is "New Profile 3".
    ''' Cancelling the input box gives an empty name and returns Nothing with no message. The new
    ''' profile is built from DefaultProfile, and dictionary keys are case-sensitive.
    ''' </summary>
    Private Function CreateNewProfile() As clsProfile
        Dim name As String = InputBox("Enter the name for the new profile", NEW_PROFILE_TAB_CAPTION, "New Profile " & (m_Profiles.Count() + 1).ToString()).Trim()
        If name <> String.Empty Then
            If name <> NEW_PROFILE_TAB_CAPTION Then
                If Not m_Profiles.ContainsKey(name.Trim()) Then
                    Dim profile As New clsProfile(name, DefaultProfile)
                    m_Profiles.Add(profile.Name, profile)
                    Return profile
                Else
                    MsgBox("A profile with this name already exists", MsgBoxStyle.Exclamation)
                End If
            Else
                MsgBox("Invalid profile name", MsgBoxStyle.Exclamation)
            End If
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Inverse of SetControlsFromProfile. Every control value goes into the profile, and refresh
    ''' text that is not numeric is stored as 0.
    ''' </summary>
    Private Sub SetProfileFromControls(ByVal profile As clsProfile)
        With profile
            .AspectRatio = cboAspectRatio.Text
            .CommandLineParameters = txtCommandLineParameters.Text
            .FullScreen = chkFullScreen.Checked
            ' The up-down values are Decimal and are converted with CInt to build the rectangle.
            .WindowRectangle = New Rectangle(CInt(udWindowLeft.Value), CInt(udWindowTop.Value), CInt(udWindowWidth.Value), CInt(udWindowHeight.Value))
            .Gamma = udGamma.Value
            If IsNumeric(cboRefreshRate.Text) Then
                .RefreshRate = CInt(cboRefreshRate.Text)
            Else
                .RefreshRate = 0
            End If
            .Resolution = SelectedResolution()
            .VSync = chkVSync.Checked
        End With
    End Sub

    ''' <summary>
    ''' The resolution is set first because its setter resets the window limits, which the clamped
    ''' window values below depend on. The rate list is then refilled for that resolution before the
    ''' rate text is assigned.
    ''' </summary>
    Private Sub SetControlsFromProfile(ByVal profile As clsProfile)
        With profile
            SelectedResolution() = .Resolution
            FillRefreshRateCombo()
            cboRefreshRate.Text = .RefreshRate.ToString()
            chkFullScreen.Checked = .FullScreen
            ' Set directly because CheckedChanged, which also updates the panel, is not raised
            ' when Checked keeps the same value.
            panelWindowSize.Enabled = Not .FullScreen
            SetUpDownControlValue(udWindowLeft, .WindowRectangle.Left)
            SetUpDownControlValue(udWindowTop, .WindowRectangle.Top)
            SetUpDownControlValue(udWindowWidth, .WindowRectangle.Width)
            SetUpDownControlValue(udWindowHeight, .WindowRectangle.Height)
            chkVSync.Checked = .VSync
            cboAspectRatio.Text = .AspectRatio
            ' Assigning a NumericUpDown Value outside Minimum to Maximum throws, so the gamma is
            ' clamped to the nearer bound first.
            If .Gamma >= udGamma.Minimum AndAlso .Gamma <= udGamma.Maximum Then
                udGamma.Value = .Gamma
            ElseIf .Gamma < udGamma.Minimum Then
                udGamma.Value = udGamma.Minimum
            Else
                udGamma.Value = udGamma.Maximum
            End If
            txtCommandLineParameters.Text = .CommandLineParameters
        End With
    End Sub

    ''' <summary>
    ''' Clamps to the control's range because Value throws when set outside it. For example, a
    ''' maximum of 1024 and a value of 1200 give 1024. A Nothing control is ignored.
    ''' </summary>
    Private Sub SetUpDownControlValue(ByVal upDownControl As NumericUpDown, ByVal value As Integer)
        If upDownControl IsNot Nothing Then
            With upDownControl
                If value < .Minimum Then
                    .Value = .Minimum
                ElseIf value > .Maximum Then
                    .Value = .Maximum
                Else
                    .Value = value
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Each tab's Tag holds its profile, and its Name is the profile name, so TabPages(name) in the
    ''' CurrentProfile setter can find it. The trailing "New Profile" tab has no Tag.
    ''' </summary>
    Private Sub SetupTabs()
        Dim newTab As TabPage
        tabProfiles.TabPages.Clear()
        For Each profile As clsProfile In m_Profiles.Values
            newTab = New TabPage(profile.Name)
            newTab.Tag = profile
            newTab.Name = profile.Name
            tabProfiles.TabPages.Add(newTab)
        Next
        tabProfiles.TabPages.Add(NEW_PROFILE_TAB_CAPTION)
        m_CurrentTabIndex = tabProfiles.SelectedIndex
    End Sub

    ''' <summary>
    ''' Skips -1 and the last tab. Before it is converted, the "New Profile" tab has no profile to
    ''' write into.
    ''' </summary>
    Private Sub SaveCurrentProfile()
        If m_CurrentTabIndex >= 0 AndAlso m_CurrentTabIndex < tabProfiles.TabPages.Count - 1 Then
            SetProfileFromControls(CType(tabProfiles.TabPages(m_CurrentTabIndex).Tag, clsProfile))
        End If
    End Sub

    ''' <summary>
    ''' Events stay suppressed for the whole reload, so adding tabs cannot run the Selecting
    ''' handler. The steps go config files, then registry profiles, then tabs, then shared settings.
    ''' </summary>
    Private Sub SetupForm(Optional ByVal enabledControls As Boolean = True)
        m_IgnoreEvents = True
        LoadConfigFiles()
        LoadProfiles()
        SetupTabs()
        GetCommonControlSettings()
        ' The controls are enabled only when the settings are valid and the caller allows it.
        SetControlStates(Settings.Valid() And enabledControls)
        m_IgnoreEvents = False
    End Sub

    ''' <summary>
    ''' Selects list items by value from the stored shared settings, which are not held per profile.
    ''' </summary>
    Private Sub GetCommonControlSettings()
        With Settings
            chkCloseWhenLaunch.Checked = .CloseLauncherWhenStartingGRID
            cboPriority.SelectedItem = .GRIDProcessPriority
            cboProcessor.SelectedItem = .GRIDProcessProcessor
        End With
    End Sub

    ''' <summary>
    ''' Writes the shared options back into Settings, which FormClosing then saves.
    ''' </summary>
    Private Sub SetCommonControlSettings()
        With Settings
            .CloseLauncherWhenStartingGRID = chkCloseWhenLaunch.Checked
            .GRIDProcessPriority = SelectedGRIDProcessPriority()
            .GRIDProcessProcessor = cboProcessor.SelectedItem
        End With
    End Sub

    ''' <summary>
    ''' DisplaySettings reports whether the dialog was accepted. An accepted dialog with valid
    ''' settings reloads everything. Invalid settings lock the controls whether or not the dialog
    ''' was accepted, and a cancelled dialog with valid settings changes nothing.
    ''' </summary>
    Private Sub DisplaySettingsScreen()
        Dim frmSettings As New frmSettings
        If frmSettings.DisplaySettings(Me) Then
            If Settings.Valid() Then
                SetupForm()
            Else
                SetControlStates(False)
            End If
        ElseIf Not Settings.Valid() Then
            SetControlStates(False)
        End If
    End Sub

    ''' <summary>
    ''' Leaves the links alone, so Configure stays reachable while invalid settings keep the main
    ''' controls locked.
    ''' </summary>
    Private Sub SetControlStates(ByVal enabled As Boolean)
        panelControls.Enabled = enabled
        tabProfiles.Enabled = enabled
        cmdLaunch.Enabled = enabled
        grpOptions.Enabled = enabled
    End Sub

    ''' <summary>
    ''' Also covers the three links. InitialiseForm locks everything this way until
    ''' CheckAutomaticUpdateSettings unlocks it.
    ''' </summary>
    Private Sub SetAllControlStates(ByVal enabled As Boolean)
        SetControlStates(enabled)
        lnkConfigure.Enabled = enabled
        lnkRestoreDefaults.Enabled = enabled
        lnkAbout.Enabled = enabled

    End Sub

    Private Sub ThrowAnException()
        Throw New Exception("An purposely thrown exception [JDX]")
    End Sub

    ''' <summary>
    ''' Acts on the first process with GRID_PROCESS_NAME and returns True straight away: the window
    ''' is restored if minimised and then brought to the front. Returns False when no such process
    ''' is running.
    ''' </summary>
    Private Function SwitchToExistingGRIDCopy() As Boolean
        For Each gridProcess As Process In Process.GetProcessesByName(GRID_PROCESS_NAME)
            If IsIconic(gridProcess.MainWindowHandle) Then ShowWindowAsync(gridProcess.MainWindowHandle, SW_RESTORE)
            SetForegroundWindow(gridProcess.MainWindowHandle)
            BringWindowToTop(gridProcess.MainWindowHandle)
            Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Shows a progress form owned by this form and refreshes it so it paints before the blocking
    ''' work. Errors while setting priority or processor are rethrown with context and reported by
    ''' the outer catch, which returns False, leaving the started process running. The Finally
    ''' closes the progress form on every path.
    ''' </summary>
    Private Function LaunchGRID() As Boolean
        Dim frmStartingGRID As New frmStartingGRID("Starting GRID...")
        Try
            Call frmStartingGRID.Show(Me)
            frmStartingGRID.Refresh()

            If Not SwitchToExistingGRIDCopy() Then
                ' The trimmed command-line parameter text is passed to the executable named in
                ' Settings.
                Dim psi As New ProcessStartInfo(Settings.GRIDExePath, txtCommandLineParameters.Text.Trim)
                Dim newProcess As Process = System.Diagnostics.Process.Start(psi)
                Try
                    newProcess.PriorityClass = SelectedGRIDProcessPriority()
                Catch ex As Exception
                    Throw New Exception("Failed to set process priority: " & ex.Message)
                End Try
                Try
                    For Each t As ProcessThread In newProcess.Threads
                        ' IdealProcessor is zero-based, so item 1 becomes processor 0. It is set
                        ' on every thread that exists at this moment.
                        t.IdealProcessor = SelectedGRIDProcessProcessor() - 1
                    Next
                Catch ex As Exception
                    Throw New Exception("Failed to set processor: " & ex.Message)
                End Try
                If Not chkFullScreen.Checked Then
                    ' Waits for the process's message loop to go idle so that its main window
                    ' exists before SetWindowPos moves and resizes it.
                    newProcess.WaitForInputIdle()

                    Call SetWindowPos(newProcess.MainWindowHandle, 0, udWindowLeft.Value, udWindowTop.Value, udWindowWidth.Value, udWindowHeight.Value, 0)

                End If

                ' The one-second pause happens only when a debugger is attached.
                If Debugger.IsAttached Then
                    System.Threading.Thread.Sleep(1000)
                End If


                Return True
            Else
                ' Switching to a running copy also counts as success, so the close-when-launched
                ' option still applies.
                Return True
            End If
        Catch ex As Exception
            MsgBox("Failed to start GRID due to the following error:" & vbNewLine & vbNewLine & ex.Message, MsgBoxStyle.Exclamation)
        Finally
            If frmStartingGRID IsNot Nothing Then
                frmStartingGRID.Close()
                frmStartingGRID = Nothing
            End If
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Exactly one argument that names an existing profile, trimmed and case-sensitive, selects
    ''' that profile's tab. Any other argument count, or an unknown name, shows the usage box.
    ''' </summary>
    Private Sub ProcessStartupCommandLineParameters()
        If My.Application.CommandLineArgs.Count > 0 Then
            If My.Application.CommandLineArgs.Count = 1 Then
                If m_Profiles.ContainsKey(My.Application.CommandLineArgs(0).Trim()) Then
                    ' Assigning through the CurrentProfile setter saves the shown profile and
                    ' switches tab with events suppressed.
                    CurrentProfile() = m_Profiles.Item(My.Application.CommandLineArgs(0).Trim())
                Else
                    DisplayCommandLineUsageMessageBox()
                End If
            Else
                DisplayCommandLineUsageMessageBox()
            End If
        End If
    End Sub

    Private Sub DisplayCommandLineUsageMessageBox()
        MsgBox(My.Application.Info.Title & " Usage:" & vbNewLine & vbNewLine & vbNewLine & My.Application.Info.AssemblyName & ".exe <profile>" & vbNewLine & vbNewLine & vbNewLine & "Where <profile> is the name of the profile to display by default", _
               MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Pumps messages with DoEvents while waiting, so the banner's AnimationFinished event can
    ''' arrive, for up to five seconds. It then unlocks the form. "Yes" runs a check with
    ''' silentErrors True. "NotSpecified" asks once, stores the answer as Yes or No, and then offers
    ''' an immediate check with silentErrors False.
    ''' </summary>
    Private Sub CheckAutomaticUpdateSettings()
        If Settings.AutomaticUpdates <> enumBooleanTriState.No Then
            ' Wait until logo has finished on first start
            Dim startupSW As New Stopwatch()
            startupSW.Start()
            While Not m_FirstAnimationFinished And startupSW.Elapsed.Seconds < 5
                My.Application.DoEvents()
                Threading.Thread.Sleep(25)
            End While
            ' Forced to True so closing is allowed even if the animation never reported that it
            ' finished.
            m_FirstAnimationFinished = True
            SetAllControlStates(True)
            Select Case Settings.AutomaticUpdates
                Case enumBooleanTriState.Yes
                    CheckForUpdates(True)
                Case enumBooleanTriState.NotSpecified
                    If MsgBox("A check to see if a new version of the " & My.Application.Info.Title & " can be made whenever the application starts." & vbNewLine & vbNewLine & "Do you want to enable this feature?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Enable Updates") = MsgBoxResult.Yes Then
                        ' User wants automatic updates on
                        Settings.AutomaticUpdates = enumBooleanTriState.Yes
                    Else
                        ' User doesn't want automatic updates on
                        Settings.AutomaticUpdates = enumBooleanTriState.No
                    End If
                    If MsgBox("Do you want to check for an update now?" & vbNewLine & vbNewLine & "Note: This requires an internet connection", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Check For Updates") = MsgBoxResult.Yes Then
                        ' Do a manual check now
                        CheckForUpdates(False)
                    End If
            End Select
        Else
            m_FirstAnimationFinished = True
            SetAllControlStates(True)
        End If
    End Sub

    ''' <summary>
    ''' Passes the update URL and this form as owner. Startup's automatic check passes True and the
    ''' offered manual check passes False.
    ''' </summary>
    Private Sub CheckForUpdates(ByVal silentErrors As Boolean)
        Dim frmAppUpdate As New frmApplicationUpdater()
        frmAppUpdate.CheckForUpdates(Settings.UpdateURL, Me, silentErrors)
    End Sub

    '--- Getters/Setters
    Private Property SelectedResolution() As Size
        Get
            ' If the text does not split into exactly two numeric parts, the getter falls off the end
            ' and returns an empty Size (0 x 0). ValidateSettings rejects that. Text comparison makes
            ' "X" match as well as "x". For example, "1280 x 1024" splits into "1280 " and "
            ' 1024", which trim to Size(1280, 1024).
            Dim splitResolution() As String = {""}
            If cboResolution.Text <> String.Empty Then
                splitResolution = Split(cboResolution.Text, RESOLUTION_SEPARATOR, , CompareMethod.Text)
            ElseIf cboResolution.SelectedItem IsNot Nothing Then
                splitResolution = Split(cboResolution.SelectedItem.ToString(), RESOLUTION_SEPARATOR, , CompareMethod.Text)
            End If
            If splitResolution.Length = 2 AndAlso IsNumeric(splitResolution(splitResolution.GetLowerBound(0))) AndAlso IsNumeric(splitResolution(splitResolution.GetLowerBound(0) + 1)) Then
                Return New Size(CInt(splitResolution(splitResolution.GetLowerBound(0)).Trim()), CInt(splitResolution(splitResolution.GetLowerBound(0) + 1).Trim()))
            End If
        End Get
        Set(ByVal size As Size)
            ' The setter only writes the formatted text and recomputes the window limits.
            ' Refilling the refresh rates is left to callers such as SetControlsFromProfile.
            cboResolution.Text = FormatResolutionComboText(size)
            SetWindowPositionLimits()
        End Set
    End Property

    ''' <summary>
    ''' Returns the selected tab's Tag, which is Nothing for a tab without a profile. The setter
    ''' does nothing if the profile is already shown or no tab is named after it. Otherwise it saves
    ''' the controls into the tracked profile, selects the new tab with events suppressed and loads
    ''' the new profile into the controls.
    ''' </summary>
    Private Property CurrentProfile() As clsProfile
        Get
            If tabProfiles.SelectedTab IsNot Nothing Then
                Return tabProfiles.SelectedTab.Tag
            End If
            Return Nothing
        End Get
        Set(ByVal profile As clsProfile)
            If profile IsNot CurrentProfile() Then
                ' The string indexer looks a tab up by its Name key and returns Nothing when none
                ' matches.
                Dim newTab As TabPage = tabProfiles.TabPages(profile.Name)
                If newTab IsNot Nothing Then
                    m_IgnoreEvents = True
                    SaveCurrentProfile()
                    tabProfiles.SelectedTab = newTab
                    SetControlsFromProfile(profile)
                    m_IgnoreEvents = False
                End If
            End If
        End Set
    End Property

    '--- Form and Control Events
    Private Sub frmGridLauncher_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Only the fixed setup happens here. The profile and settings loading waits for Shown.
        InitialiseForm()
    End Sub

    ''' <summary>
    ''' Runs after the form is visible, so dialogs from setup appear over it. StartUp(False) keeps
    ''' the controls locked, the command line is handled once the profiles exist, and the update
    ''' check finally unlocks the form.
    ''' </summary>
    Private Sub frmGridLauncher_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Cursor = Cursors.WaitCursor
        Call StartUp(False)
        ProcessStartupCommandLineParameters()
        Me.Refresh()
        My.Application.DoEvents()
        CheckAutomaticUpdateSettings()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Closing is refused until m_FirstAnimationFinished is set. Once it is, the shown controls are
    ''' saved into their profile before all profiles are written, so the latest edits reach the
    ''' registry, followed by the shared settings.
    ''' </summary>
    Private Sub frmGridLauncher_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If m_FirstAnimationFinished Then
            SaveCurrentProfile()
            SaveAllProfiles()
            SetCommonControlSettings()
            Settings.Save()
        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Escape requests a close, which still goes through the FormClosing rule above.
    ''' </summary>
    Private Sub frmGridLauncher_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' A new card means a new resolution list, and that in turn means a new refresh-rate list.
    ''' </summary>
    Private Sub cboGraphicsCard_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboGraphicsCard.SelectedIndexChanged
        FillResolutionCombo()
        FillRefreshRateCombo()
    End Sub

    ''' <summary>
    ''' A new resolution changes both the available rates and the maximum window position and size.
    ''' </summary>
    Private Sub cboResolution_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboResolution.SelectedIndexChanged
        FillRefreshRateCombo()
        SetWindowPositionLimits()
    End Sub

    ''' <summary>
    ''' Each step must succeed before the next one runs: validate, copy the controls into the
    ''' profile, back up, write the config, launch. Once the config holds these values, the controls
    ''' are also copied into DefaultProfile, so the "Current" profile matches the file just written.
    ''' </summary>
    Private Sub cmdLaunch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLaunch.Click
        If ValidateSettings() Then
            SetProfileFromControls(CurrentProfile())
            If BackupHardwareSettingsConfigFile() Then
                If WriteToHardwareSettingsConfigFile() Then
                    If CurrentProfile IsNot DefaultProfile Then
                        SetProfileFromControls(DefaultProfile)
                    End If
                    If LaunchGRID() Then
                        If chkCloseWhenLaunch.Checked Then Me.Close()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' If a backup exists, Yes restores the config from it, No keeps the config file, and Cancel
    ''' aborts everything. Both Yes and No then reset Settings and reload. The backup itself is
    ''' copied, not moved, so it survives.
    ''' </summary>
    Private Sub lnkRestoreDefaults_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRestoreDefaults.LinkClicked

        Const MESSAGE As String = "Are you sure you want to restore the GRID launcher settings to the defaults?"

        If MsgBox(MESSAGE, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Restore Defaults") = MsgBoxResult.Yes Then
            ' Need to delete the backup of the hardware settings config file so that any changes get captured
            If File.Exists(Settings.HardwareSettingsConfigBackupPath) Then
                ' Backup exists - restore it?
                Dim fileInfo As FileInfo = Microsoft.VisualBasic.FileIO.FileSystem.GetFileInfo(Settings.HardwareSettingsConfigBackupPath)
                ' Offers the backup's creation time so the user can see which copy would be
                ' restored.
                Select Case MsgBox("Do you also want to restore the original Hardware Settings Config file that was backed up on " & fileInfo.CreationTime.ToString() & "?", MsgBoxStyle.YesNoCancel, "Restore Backup")
                    Case MsgBoxResult.Yes
                        ' Set when the rename failed but the user still wants the reset. It skips
                        ' the copy step and goes straight to resetting the settings.
                        Dim cancelRestore As Boolean = False
                        ' User wants Hardware Settings back
                        Try
                            ' Get rid of the current version if there is one
                            File.Delete(Settings.HardwareSettingsConfigPath & ".current")
                            ' Rename the file to ".current" if there is still one with the back up name (Because it couldn't be deleted)
                            If File.Exists(Settings.HardwareSettingsConfigPath) Then
                                ' The config is moved aside as ".current" so the copy below can
                                ' create the file. The delete above clears any earlier ".current",
                                ' since File.Move throws when the destination exists, and
                                ' File.Delete does not throw for a missing file.
                                File.Move(Settings.HardwareSettingsConfigPath, Settings.HardwareSettingsConfigPath & ".current")
                            End If
                        Catch ex As Exception
                            If MsgBox("Failed to restore the backup as the current version of the Hardware Settings Config file could not be renamed due to error:" & vbNewLine & vbNewLine & ex.Message & vbNewLine & vbNewLine & "Do you still want to restore the GRID Launcher settings?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Nothing) = MsgBoxResult.No Then
                                ' Don't want to restore as we can't fix the problem
                                Exit Sub
                            Else
                                cancelRestore = True
                            End If
                        End Try
                        If Not cancelRestore Then
                            Try
                                ' File.Copy is called without overwrite, so it depends on the move
                                ' above having freed the config path.
                                File.Copy(Settings.HardwareSettingsConfigBackupPath, Settings.HardwareSettingsConfigPath)
                                Try
                                    ' Copy worked - so tidy up by getting rid of the ".current" file if there was one
                                    File.Delete(Settings.HardwareSettingsConfigPath & ".current")
                                Catch
                                    ' Don't care if can't get rid of file
                                End Try
                            Catch ex As Exception
                                ' Failed to copy the backup over, so roll back the rename
                                If File.Exists(Settings.HardwareSettingsConfigPath & ".current") AndAlso Not File.Exists(Settings.HardwareSettingsConfigPath) Then
                                    ' Need to restore the hardware settings config file as previously renamed
                                    Try
                                        ' The rollback only happens when ".current" exists and the
                                        ' config file does not, meaning the rename succeeded and
                                        ' the copy left nothing in place.
                                        File.Move(Settings.HardwareSettingsConfigPath & ".current", Settings.HardwareSettingsConfigPath)
                                    Catch newEx As Exception
                                        MsgBox("Failing to restore the Hardware Settings Config file has meant that the '" & Settings.HardwareSettingsConfigBackupPath & "' is now missing" & vbNewLine & vbNewLine & _
                                               "This must be resolved manually by renaming the '" & Settings.HardwareSettingsConfigFilename & ".current' file to '" & Settings.HardwareSettingsConfigFilename & "'" & vbNewLine & vbNewLine & _
                                               "[Error: " & newEx.Message & "]", MsgBoxStyle.Critical)
                                        ' Leaves without resetting any settings once the file
                                        ' rollback itself has failed.
                                        Exit Sub
                                    End Try
                                End If
                                ' After any rollback, the user chooses whether the settings reset
                                ' should still go ahead.
                                If MsgBox("Failed to restore the backup to the current version of the Hardware Settings Config file could not be renamed due to error:" & vbNewLine & vbNewLine & ex.Message & vbNewLine & vbNewLine & "Do you still want to restore the GRID Launcher settings?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, Nothing) = MsgBoxResult.No Then
                                    ' Don't want to restore as we can't fix the problem
                                    Exit Sub
                                End If
                            End Try
                        End If
                    ' Only Cancel aborts. No falls through to the reset without touching any
                    ' files.
                    Case MsgBoxResult.Cancel
                        Exit Sub
                End Select
            End If
            ' The reset is followed by a full reload of the config files and profiles, with the
            ' controls enabled.
            Settings.RestoreDefaults()
            StartUp()
        End If
    End Sub

    Private Sub tabProfiles_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tabProfiles.MouseUp
        ' Display right click menu
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Hit-tests each tab header against the click point. The comparisons are strict on the
            ' left and top edges and inclusive on the right and bottom.
            Dim tabPage As TabPage = Nothing
            Dim rectTabPage As Rectangle
            For iTab As Integer = 0 To tabProfiles.TabCount() - 1
                rectTabPage = tabProfiles.GetTabRect(iTab)
                If e.Location.X > rectTabPage.Left _
                    AndAlso e.Location.X <= rectTabPage.Right _
                    AndAlso e.Location.Y > rectTabPage.Top _
                    AndAlso e.Location.Y <= rectTabPage.Bottom Then
                    tabPage = tabProfiles.TabPages(iTab)
                    Exit For
                End If
            Next
            If tabPage IsNot Nothing Then
                ' The first tab and the trailing "New Profile" tab get no popup, and
                ' m_MouseOverTab is cleared for them.
                If tabPage IsNot tabProfiles.TabPages(0) AndAlso _
                    tabPage IsNot tabProfiles.TabPages(tabProfiles.TabCount() - 1) Then

                    ' The right-clicked tab becomes the shown profile, after the controls are
                    ' saved into the previous one, so that the popup acts on what is displayed.
                    m_MouseOverTab = tabPage
                    SaveCurrentProfile()
                    tabProfiles.SelectedTab = tabPage
                    SetControlsFromProfile(CType(tabPage.Tag, clsProfile))
                    mnuPopup.Show(tabProfiles.PointToScreen(e.Location))
                Else
                    m_MouseOverTab = Nothing
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only handles user-driven changes. The profile being left is saved first. Choosing the last
    ''' tab prompts for a new profile: success turns that tab into the profile's tab and appends a
    ''' fresh "New Profile" tab, while failure cancels the change so the previous tab and index
    ''' stay.
    ''' </summary>
    Private Sub tabProfiles_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles tabProfiles.Selecting
        If Not m_IgnoreEvents Then
            SaveCurrentProfile()
            If e.TabPageIndex = tabProfiles.TabCount - 1 Then
                ' Adding of new profile
                Dim newProfile As clsProfile = CreateNewProfile()
                If newProfile IsNot Nothing Then
                    e.TabPage.Tag = newProfile
                    e.TabPage.Text = newProfile.Name
                    SetControlsFromProfile(newProfile)
                    tabProfiles.TabPages.Add(NEW_PROFILE_TAB_CAPTION)
                Else
                    e.Cancel = True
                    Exit Sub
                End If
            Else
                ' Existing Profile
                SetControlsFromProfile(CType(e.TabPage.Tag, clsProfile))
            End If
            ' The tracked index moves only after the new profile has been loaded into the
            ' controls.
            m_CurrentTabIndex = e.TabPageIndex
        End If
    End Sub

    Private Sub cboResolution_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cboResolution.Validating
        ' Normalises the typed text through the getter and formatter, so "1280X1024" becomes "1280
        ' x 1024" and text that cannot be parsed becomes "0 x 0".
        cboResolution.Text = FormatResolutionComboText(SelectedResolution)
        ' A SelectedIndex of -1 means the size is not one of the list items, so the rates are
        ' refilled here. A listed size is covered by the SelectedIndexChanged handler.
        If cboResolution.SelectedIndex = -1 Then
            FillRefreshRateCombo()
        End If
        SetWindowPositionLimits()
    End Sub

    Private Sub cboRefreshRate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cboRefreshRate.Validating
        ' Rounds numeric text to a whole number, so "59.94" becomes "60". Anything else becomes
        ' "0", which ValidateSettings rejects.
        If IsNumeric(cboRefreshRate.Text) Then
            cboRefreshRate.Text = CInt(cboRefreshRate.Text).ToString()
        Else
            cboRefreshRate.Text = "0"
        End If
    End Sub

    Private Sub lnkConfigure_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkConfigure.LinkClicked
        ' Uses the same path as startup: an accepted dialog with valid settings reloads the whole
        ' form.
        DisplaySettingsScreen()
    End Sub

    Private Sub mnuPopupRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPopupRename.Click
        ' Empty names and unchanged names are ignored. The other profiles are checked for the
        ' name, case-sensitively, before both the tab caption and the profile name change.
        ' m_Profiles is then rebuilt from the tab tags in tab order, because its key is still the
        ' old name.
        If m_MouseOverTab IsNot Nothing Then
            Dim name As String = InputBox("Enter the name for the profile", "Rename Profile", m_MouseOverTab.Text).Trim()
            If name <> String.Empty And name <> m_MouseOverTab.Text Then
                ' Proceed
                If name <> NEW_PROFILE_TAB_CAPTION Then
                    Dim profile As clsProfile = CType(m_MouseOverTab.Tag, clsProfile)
                    ' First check whether name not already in use
                    For Each p As clsProfile In m_Profiles.Values
                        If p IsNot CType(m_MouseOverTab.Tag, clsProfile) Then
                            If p.Name = name Then
                                MsgBox("A profile with this name already exists", MsgBoxStyle.Exclamation)
                                Exit Sub
                            End If
                        End If
                    Next
                    ' Can rename
                    m_MouseOverTab.Text = name ' Set the tab page caption
                    profile.Name = name ' Rename the profile
                    m_Profiles.Clear()
                    For Each tp As TabPage In tabProfiles.TabPages
                        profile = TryCast(tp.Tag, clsProfile)
                        If profile IsNot Nothing Then
                            m_Profiles.Add(profile.Name, profile)
                        End If
                    Next
                Else
                    MsgBox("Invalid profile name", MsgBoxStyle.Exclamation)
                End If
            End If
        End If
    End Sub

    Private Sub mnuPopupCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPopupCopy.Click
        ' The duplicate check covers every profile, including the source. The copy is built from
        ' the right-clicked profile and inserted just before "New Profile", which stays last. That
        ' makes TabCount - 2 the inserted tab.
        If m_MouseOverTab IsNot Nothing Then
            Dim name As String = InputBox("Enter the name for the profile", "Copy Profile", m_MouseOverTab.Text).Trim()
            If name <> String.Empty Then
                If name <> NEW_PROFILE_TAB_CAPTION Then
                    ' First check whether name not already in use
                    For Each p As clsProfile In m_Profiles.Values
                        If p.Name = name Then
                            MsgBox("A profile with this name already exists", MsgBoxStyle.Exclamation)
                            Exit Sub
                        End If
                    Next
                    ' Can create new profile
                    Dim newProfile As New clsProfile(name, CType(m_MouseOverTab.Tag, clsProfile))
                    m_Profiles.Add(newProfile.Name, newProfile)
                    ' With events suppressed, Selecting does not run for this switch, so the
                    ' tracked index and the controls are updated by hand below.
                    m_IgnoreEvents = True
                    tabProfiles.TabPages.Insert(tabProfiles.TabCount - 1, name)
                    tabProfiles.SelectedTab = tabProfiles.TabPages(tabProfiles.TabCount - 2)
                    tabProfiles.SelectedTab.Tag = newProfile
                    m_CurrentTabIndex = tabProfiles.SelectedIndex
                    m_IgnoreEvents = False
                    SetControlsFromProfile(newProfile)
                Else
                    MsgBox("Invalid profile name", MsgBoxStyle.Exclamation)
                End If
            End If
        End If
    End Sub

    Private Sub mnuPopupDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPopupDelete.Click
        If m_MouseOverTab IsNot Nothing Then
            If MsgBox("Are you sure you want to delete the profile '" & m_MouseOverTab.Text & "'?", _
                      MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Delete Profile") = MsgBoxResult.Yes Then
                ' The tracked index follows the tabs that remain. A deleted current profile leaves
                ' none tracked, so its values are not saved into the tab that takes its place.
                Dim deletedIndex As Integer = tabProfiles.TabPages.IndexOf(m_MouseOverTab)
                ' For example, with tabs 0 to 4 and tab 3 current, deleting tab 1 makes the
                ' current index 2.
                If deletedIndex < m_CurrentTabIndex Then
                    m_CurrentTabIndex -= 1
                ElseIf deletedIndex = m_CurrentTabIndex Then
                    m_CurrentTabIndex = -1
                End If
                tabProfiles.TabPages.Remove(m_MouseOverTab)
                ' Windows then selects the first tab through Selecting; Mono keeps the index without
                ' raising it, so the first tab is selected here.
                If m_CurrentTabIndex = -1 Then tabProfiles.SelectedIndex = 0
                ' The removed TabPage still holds its caption, which is the profile's dictionary
                ' key, since rename keeps the caption and the name together.
                m_Profiles.Remove(m_MouseOverTab.Text)
            End If
        End If
    End Sub

    Private Sub lnkAbout_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAbout.LinkClicked
        ' Shown modally, owned by this form.
        Dim dlg As New frmAbout
        Call dlg.ShowDialog(Me)
    End Sub

    Private Sub chkFullScreen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFullScreen.CheckedChanged
        ' The window position and size can be edited only when not running full screen.
        ' SetControlsFromProfile sets the same state directly.
        panelWindowSize.Enabled = Not chkFullScreen.Checked
    End Sub
    Private Sub cmdAdvanced_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdvanced.Click
        ' Opens the advanced editor on the profile of the selected tab, owned by this form.
        Dim frmAdvanced As New frmAdvancedProfileSettings
        frmAdvanced.EditProfile(CurrentProfile(), Me)
    End Sub

    '--- Banner control handlers
    Private Sub CtlGridBanner1_AnimationFinished() Handles CtlGridBanner1.AnimationFinished
        ' Ends the wait loop in CheckAutomaticUpdateSettings and allows the form to close.
        If Not m_FirstAnimationFinished Then
            m_FirstAnimationFinished = True
        End If
    End Sub

End Class
