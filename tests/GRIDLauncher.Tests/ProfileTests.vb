''' <summary>
''' Tests how clsProfile reads a profile from the hardware settings XML and the registry and writes
''' it back, how a copy stays independent of its source, and how the main window's profile tabs keep
''' their own edits. The XML tests build documents from SAMPLE_CONFIG, often with one attribute
''' replaced, and check the saved result through raw XPath as well as through the properties. The
''' window tests open frmGridLauncher with one saved profile, "a", and call its private handlers
''' through Run. They imitate clicks with SelectTab and RightClickTab. AnswerNextDialog must be
''' queued before the step that shows a dialog, because that step blocks until the dialog is
''' answered.
''' </summary>
Public Class ProfileTests

    <Fact>
    Public Sub CurrentProfileIsReadFromTheConfigDocumentAndWrittenBack()
        Dim xmlDOM As XmlDocument = SampleConfigDocument()
        ' The name "Current" loads from the config document, and the test expects that profile to
        ' be the default one.
        Dim profile As New clsProfile("Current", xmlDOM)

        Assert.True(profile.Default)
        Assert.Equal(New Size(1024, 768), profile.Resolution)
        Assert.Equal(75, profile.RefreshRate)
        Assert.Equal("4:3", profile.AspectRatio)
        Assert.False(profile.FullScreen)
        Assert.True(profile.VSync)
        ' Gamma is a Single, so the expected value is the Single literal 1.2!, not the Double 1.2.
        Assert.Equal(1.2!, profile.Gamma)
        Assert.Equal(New Size(512, 256), profile.Advanced.Mirrors.Size)
        Assert.True(profile.Advanced.Mirrors.ForceBilinear)

        profile.Resolution = New Size(1280, 1024)
        profile.RefreshRate = 60
        profile.FullScreen = True
        profile.VSync = False
        profile.Gamma = 2
        profile.Advanced.Mirrors.Size = New Size(128, 64)
        ' Save writes into the same document, and the checks below read its raw attributes.
        profile.Save(xmlDOM)

        Dim resolution As XmlElement = CType(xmlDOM.SelectSingleNode("/*/graphics_card/resolution"), XmlElement)
        Assert.Equal("1280", resolution.GetAttribute("width"))
        Assert.Equal("1024", resolution.GetAttribute("height"))
        ' Full screen is written as "true" but vsync as "0", so the two flags use different text
        ' forms.
        Assert.Equal("true", resolution.GetAttribute("fullscreen"))
        Assert.Equal("0", resolution.GetAttribute("vsync"))
        Assert.Equal("60", CType(resolution.SelectSingleNode("refreshRate"), XmlElement).GetAttribute("rate"))
        ' A gamma of 2 is written with one decimal, as "2.0".
        Assert.Equal("2.0", CType(xmlDOM.SelectSingleNode("/*/graphics_card/gamma"), XmlElement).GetAttribute("level"))
        Assert.Equal("128", CType(xmlDOM.SelectSingleNode("/*/mirrors"), XmlElement).GetAttribute("width"))
        ' Reading a fresh profile from the saved document confirms that the mirror size
        ' round-trips.
        Assert.Equal(New Size(128, 64), New clsProfile("Current", xmlDOM).Advanced.Mirrors.Size)
    End Sub

    <Fact>
    Public Sub SavedProfileIsReadBackFromTheRegistryWithItsAdvancedGroups()
        UseTestRegistryAndFolder()
        ' Mono keeps registry key names in lower case, so a lower-case name reads back the same.
        Dim profile As New clsProfile("evening", New clsProfile("Current", SampleConfigDocument()))
        profile.CommandLineParameters = "-window"
        profile.WindowRectangle = New Rectangle(10, 20, 800, 600)
        profile.Gamma = 1.7
        profile.FullScreen = True
        profile.Advanced.Mirrors.ForceBilinear = False
        profile.Advanced.Mirrors.Size = New Size(300, 150)
        profile.Advanced.Shadows.MaskQuality = 3

        ' UseTestRegistryAndFolder has already deleted the test tree, so this creates an empty
        ' Profiles key.
        Using profilesKey As RegistryKey = Registry.CurrentUser.CreateSubKey(REG_PATH & "\Profiles")
            profile.Save(profilesKey)
            Using profileKey As RegistryKey = profilesKey.OpenSubKey("evening")
                ' Reads the profile back from the subkey that Save created under Profiles with the
                ' profile's name.
                Dim readBack As New clsProfile(profileKey)

                Assert.Equal("evening", readBack.Name)
                Assert.False(readBack.Default)
                Assert.Equal("-window", readBack.CommandLineParameters)
                Assert.Equal(New Rectangle(10, 20, 800, 600), readBack.WindowRectangle)
                ' Values not changed above, such as 1024 x 768 at 75 with 4:3 and vsync on, come
                ' from the Current profile that "evening" was copied from.
                Assert.Equal(New Size(1024, 768), readBack.Resolution)
                Assert.Equal(75, readBack.RefreshRate)
                Assert.Equal("4:3", readBack.AspectRatio)
                Assert.True(readBack.FullScreen)
                Assert.True(readBack.VSync)
                Assert.Equal(1.7!, readBack.Gamma)
                Assert.False(readBack.Advanced.Mirrors.ForceBilinear)
                ' Enabled was never set on the copy, so true comes from the sample's mirrors node.
                Assert.True(readBack.Advanced.Mirrors.Enabled)
                Assert.Equal(New Size(300, 150), readBack.Advanced.Mirrors.Size)
                Assert.Equal(3, readBack.Advanced.Shadows.MaskQuality)
                Assert.Equal(1024, readBack.Advanced.Shadows.Size)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub DefaultProfileIsNeverWrittenToTheRegistry()
        UseTestRegistryAndFolder()
        Using profilesKey As RegistryKey = Registry.CurrentUser.CreateSubKey(REG_PATH & "\Profiles")
            ' The default profile lives in the config file, so saving it must add no subkey.
            Call New clsProfile("Current", SampleConfigDocument()).Save(profilesKey)
            Assert.Empty(profilesKey.GetSubKeyNames())
        End Using
    End Sub

    <Fact>
    Public Sub CopiedProfileStaysIndependentOfItsSource()
        Dim source As New clsProfile("Current", SampleConfigDocument())
        ' The copy must clone the Advanced groups as well, so that the edits below do not reach
        ' the source.
        Dim copy As New clsProfile("Copy", source)

        Assert.Equal("Copy", copy.Name)
        Assert.False(copy.Default)
        Assert.Equal(source.Resolution, copy.Resolution)
        Assert.Equal(source.Advanced.Mirrors.Size, copy.Advanced.Mirrors.Size)

        copy.Gamma = 2.2
        copy.Advanced.Mirrors.Size = New Size(1, 1)
        copy.Advanced.Shadows.Enabled = False

        Assert.Equal(1.2!, source.Gamma)
        Assert.Equal(New Size(512, 256), source.Advanced.Mirrors.Size)
        Assert.True(source.Advanced.Shadows.Enabled)
    End Sub

    <Fact>
    Public Sub MissingNodesGiveDefaultsAndCannotBeWrittenBack()
        ' A graphics_card with no children, so every value falls back to a default and Save has no
        ' node to write into.
        Dim xmlDOM As XmlDocument = SampleConfigDocument("<hardware_settings_config><graphics_card /></hardware_settings_config>")
        Dim profile As New clsProfile("Current", xmlDOM)

        Assert.Equal(New Size(0, 0), profile.Resolution)
        Assert.Equal(0, profile.RefreshRate)
        Assert.Equal(1.0!, profile.Gamma)
        Assert.Equal(Size.Empty, profile.Advanced.Mirrors.Size)
        ' With both resolution and refresh rate missing, the resolution failure is the one
        ' reported.
        Assert.Equal("Failed to set the resolution values", Assert.Throws(Of Exception)(Sub() profile.Save(xmlDOM)).Message)

        ' Only refreshRate is removed, so the resolution saves and the refresh rate failure is
        ' raised.
        xmlDOM = SampleConfigDocument(SAMPLE_CONFIG.Replace("<refreshRate rate=""75"" />", ""))
        Assert.Equal("Failed to set the refresh rate value", Assert.Throws(Of Exception)(Sub() Call New clsProfile("Current", xmlDOM).Save(xmlDOM)).Message)
    End Sub

    <Fact>
    Public Sub FullScreenAndVSyncAcceptBothTextForms()
        ' "1" and "TRUE" both read as true.
        Dim profile As New clsProfile("Current", SampleConfigDocument(SAMPLE_CONFIG.Replace("fullscreen=""false"" vsync=""1""", "fullscreen=""1"" vsync=""TRUE""")))
        Assert.True(profile.FullScreen)
        Assert.True(profile.VSync)

        ' Other text, such as "yes" or "0", reads as false.
        profile = New clsProfile("Current", SampleConfigDocument(SAMPLE_CONFIG.Replace("fullscreen=""false"" vsync=""1""", "fullscreen=""yes"" vsync=""0""")))
        Assert.False(profile.FullScreen)
        Assert.False(profile.VSync)
    End Sub

    <Fact>
    Public Sub EachProfileTabKeepsItsOwnEdits()
        Using launcher As frmGridLauncher = OpenLauncherWithSavedProfile()
            SelectTab(launcher, "a")
            Assert.Equal("-a", launcher.txtCommandLineParameters.Text)
            launcher.txtCommandLineParameters.Text = "-edited"
            ' Leaving tab a stores the edited text box into a's profile, and Current then shows
            ' its own empty parameters.
            SelectTab(launcher, "Current")
            Assert.Equal(String.Empty, launcher.txtCommandLineParameters.Text)
            Assert.Equal("-edited", TabProfile(launcher, "a").CommandLineParameters)

            ' A new profile is a copy of Current, and the controls show it.
            SelectTab(launcher, "a")
            ' Queued before the click that shows the name prompt. Its timer then types "b" and
            ' clicks OK.
            AnswerNextDialog("OK", "b")
            ' The new profile is copied from Current, not from tab a that was left, so its
            ' parameters are empty.
            SelectTab(launcher, "New Profile")
            Assert.Equal(String.Empty, launcher.txtCommandLineParameters.Text)
            SelectTab(launcher, "a")
            Assert.Equal(String.Empty, TabProfile(launcher, "b").CommandLineParameters)
            Assert.Equal("-edited", TabProfile(launcher, "a").CommandLineParameters)
        End Using
    End Sub

    <Fact>
    Public Sub CopyingOrDeletingATabLeavesTheOtherProfilesAlone()
        Using launcher As frmGridLauncher = OpenLauncherWithSavedProfile()
            ' The popup menu acts on the tab under the mouse, which RightClickTab sets.
            RightClickTab(launcher, "a")
            AnswerNextDialog("OK", "copy")
            Run(launcher, "mnuPopupCopy_Click", launcher, EventArgs.Empty)
            ' The copy is made from a, so it shows "-a". The edit below then goes into the copy
            ' only.
            Assert.Equal("-a", launcher.txtCommandLineParameters.Text)
            launcher.txtCommandLineParameters.Text = "-copy"
            SelectTab(launcher, "Current")
            Assert.Equal("-copy", TabProfile(launcher, "copy").CommandLineParameters)
            Assert.Equal("-a", TabProfile(launcher, "a").CommandLineParameters)

            RightClickTab(launcher, "a")
            ' "Yes" confirms the delete prompt.
            AnswerNextDialog("Yes")
            Run(launcher, "mnuPopupDelete_Click", launcher, EventArgs.Empty)
            SelectTab(launcher, "Current")
            Assert.Null(TabProfile(launcher, "a"))
            Assert.Equal("-copy", TabProfile(launcher, "copy").CommandLineParameters)
            Assert.Equal(String.Empty, TabProfile(launcher, "Current").CommandLineParameters)
        End Using
    End Sub

    <Fact>
    Public Sub ResolutionWithAMissingPartIsNoResolution()
        Using launcher As frmGridLauncher = OpenLauncherWithSavedProfile()
            ' There is no height after the "x", so validation replaces the text with "0 x 0".
            launcher.cboResolution.Text = "800 x"
            Run(launcher, "cboResolution_Validating", launcher.cboResolution, New ComponentModel.CancelEventArgs())
            Assert.Equal("0 x 0", launcher.cboResolution.Text)
        End Using
    End Sub

    <Fact>
    Public Sub GammaIsClampedToItsRange()
        ' In the sample only the gamma attribute contains "1.2", so Replace changes just that
        ' value. 3.7 is clamped to the maximum and 0.1 to the minimum.
        Assert.Equal(clsProfile.GAMMA_MAXIMUM_VALUE, New clsProfile("Current", SampleConfigDocument(SAMPLE_CONFIG.Replace("1.2", "3.7"))).Gamma)
        Assert.Equal(clsProfile.GAMMA_MINIMUM_VALUE, New clsProfile("Current", SampleConfigDocument(SAMPLE_CONFIG.Replace("1.2", "0.1"))).Gamma)
    End Sub

    ''' <summary>
    ''' The main window as at start, on the sample files with one saved profile, "a".
    ''' </summary>
    Private Function OpenLauncherWithSavedProfile() As frmGridLauncher
        UseSampleSettingsFiles()
        ' Copied from Current in the sample document, so it differs from it only in name and
        ' parameters.
        Dim saved As New clsProfile("a", New clsProfile("Current", SampleConfigDocument()))
        saved.CommandLineParameters = "-a"
        Using profilesKey As RegistryKey = Registry.CurrentUser.CreateSubKey(REG_PATH & "\Profiles")
            saved.Save(profilesKey)
        End Using
        Dim launcher As New frmGridLauncher
        Run(launcher, "SetupForm", True)
        Return launcher
    End Function

    ''' <summary>
    ''' Clicks a tab as Windows reports it: Selecting comes while the previous tab is still selected.
    ''' </summary>
    Private Sub SelectTab(launcher As frmGridLauncher, text As String)
        Dim page As TabPage = FindTab(launcher, text)
        ' The handler sees the tab being left as still selected, which lets it store that tab's
        ' controls before the switch.
        Dim e As New TabControlCancelEventArgs(page, launcher.tabProfiles.TabPages.IndexOf(page), False, TabControlAction.Selecting)
        Run(launcher, "tabProfiles_Selecting", launcher.tabProfiles, e)
        ' Like a real tab control, the switch is made only if the handler did not cancel.
        If Not e.Cancel Then launcher.tabProfiles.SelectedTab = page
    End Sub

    ''' <summary>
    ''' A right-click selects the tab and makes it the target of the popup menu.
    ''' </summary>
    Private Sub RightClickTab(launcher As frmGridLauncher, text As String)
        SelectTab(launcher, text)
        ' m_MouseOverTab is private, so it is set through reflection.
        GetType(frmGridLauncher).GetField("m_MouseOverTab", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(launcher, FindTab(launcher, text))
    End Sub

    Private Function FindTab(launcher As frmGridLauncher, text As String) As TabPage
        For Each page As TabPage In launcher.tabProfiles.TabPages
            If page.Text = text Then Return page
        Next
        Return Nothing
    End Function

    Private Function TabProfile(launcher As frmGridLauncher, text As String) As clsProfile
        Dim page As TabPage = FindTab(launcher, text)
        ' Each tab keeps its profile in Tag. A missing tab gives Nothing, which the delete test
        ' relies on.
        Return If(page Is Nothing, Nothing, CType(page.Tag, clsProfile))
    End Function

End Class
