' Holds the display settings of one launch profile and moves them between two stores: a registry
' subkey named after the profile, and an XML hardware settings document that backs default
' profiles. A profile is built from either store or copied from another profile, and is written
' back with the matching Save overload. Each load, save and copy hands the advanced settings to
' the profile's own clsProfileAdvanced instance after its own values. The constructors set gamma
' through a property that clamps it to a fixed range. clsCachedValue is a small holder that
' records whether a value has ever been assigned.
Imports Microsoft.Win32

''' <summary>
''' Tells "never set" apart from "set to the default of T": Determined turns true on the first Value
''' assignment, even when Nothing is assigned, and nothing turns it back to false.
''' </summary>
Public Class clsCachedValue(Of T)
    Private m_Determined As Boolean = False
    Private m_Value As T = Nothing

    Public ReadOnly Property Determined As Boolean
        Get
            Return m_Determined
        End Get
    End Property

    Public Property Value As T
        Get
            Return m_Value
        End Get
        Set(value As T)
            m_Value = value
            m_Determined = True
        End Set
    End Property
End Class

Public Class clsProfile
    ''' <summary>
    ''' Bounds kept by the Gamma setter, which clamps out-of-range values instead of rejecting them.
    ''' </summary>
    Public Const GAMMA_MINIMUM_VALUE As Single = 0.5
    Public Const GAMMA_MAXIMUM_VALUE As Single = 2.5


    ''' <summary>
    ''' True only for profiles built from the XML document; Save(RegistryKey) skips such profiles.
    ''' </summary>
    Private m_Default As Boolean

    Private m_Name As String
    Private m_Resolution As Size
    Private m_RefreshRate As Integer
    Private m_AspectRatio As String
    Private m_FullScreen As Boolean
    ''' <summary>
    ''' Only the registry stores this; the XML constructor leaves it empty and Save(XmlDocument)
    ''' does not write it.
    ''' </summary>
    Private m_WindowRectangle As Rectangle
    Private m_VSync As Boolean
    Private m_Gamma As Single

    ''' <summary>
    ''' Registry only as well; default profiles always start with an empty string.
    ''' </summary>
    Private m_CommandLineParameters As String


    Private m_Advanced As Profile.clsProfileAdvanced

    ''' <summary>
    ''' Reads back what Save(RegistryKey) writes. The profile's name is the key's own name.
    ''' </summary>
    Public Sub New(profileKey As RegistryKey)
        ' Key names are full paths, so the name is the text after the last backslash, e.g. a path
        ' ending in \Fast gives "Fast"; with no backslash, LastIndexOf gives -1 and the whole name
        ' is kept.
        m_Name = profileKey.Name.Substring(profileKey.Name.LastIndexOf("\") + 1)
        m_Advanced = New Profile.clsProfileAdvanced

        With profileKey
            m_AspectRatio = .GetValue("AspectRatio", String.Empty).ToString
            m_CommandLineParameters = .GetValue("CommandLineParameters", String.Empty).ToString
            m_FullScreen = CBool(.GetValue("FullScreen", False))
            ' RegistryInteger yields 0 for missing or non-numeric values, so a key without window
            ' values gives an all-zero rectangle.
            m_WindowRectangle = New Rectangle(RegistryInteger(profileKey, "WindowLeft"), RegistryInteger(profileKey, "WindowTop"), RegistryInteger(profileKey, "WindowWidth"), RegistryInteger(profileKey, "WindowHeight"))
            m_RefreshRate = RegistryInteger(profileKey, "RefreshRate")
            m_Resolution = New Size(RegistryInteger(profileKey, "Width"), RegistryInteger(profileKey, "Height"))
            m_VSync = CBool(.GetValue("VSync", False))
            ' Going through the property clamps stored values; a missing gamma reads as 0 and
            ' becomes 0.5.
            Gamma = RegistrySingle(profileKey, "Gamma")
        End With

        m_Advanced.Load(profileKey)
    End Sub

    ''' <summary>
    ''' The default profile, read from the nodes and attributes that Save(XmlDocument) writes.
    ''' </summary>
    Public Sub New(profileName As String, hardwareSettingsConfigXMLDOM As Xml.XmlDocument)
        Dim resolutionNode As Xml.XmlNode = hardwareSettingsConfigXMLDOM.DocumentElement.SelectSingleNode("graphics_card/resolution")

        m_Name = profileName
        m_Default = True
        m_Advanced = New Profile.clsProfileAdvanced
        m_CommandLineParameters = String.Empty

        m_Resolution = New Size(GetNodeAttributeIntegerValue(resolutionNode, "width", 0), GetNodeAttributeIntegerValue(resolutionNode, "height", 0))
        m_AspectRatio = GetAttributeStringValue(resolutionNode, "aspect", "Normal")
        m_FullScreen = GetAttributeBooleanValue(resolutionNode, "fullscreen", False)
        m_VSync = GetAttributeBooleanValue(resolutionNode, "vsync", False)
        ' A missing resolution node leaves the refresh rate at 0, and the check avoids calling
        ' SelectSingleNode on Nothing.
        If resolutionNode IsNot Nothing Then
            m_RefreshRate = GetNodeAttributeIntegerValue(resolutionNode.SelectSingleNode("refreshRate"), "rate", 0)
        End If
        Gamma = GetAttributeSingleValue(hardwareSettingsConfigXMLDOM.DocumentElement.SelectSingleNode("graphics_card/gamma"), "level", 1)

        m_Advanced.Load(hardwareSettingsConfigXMLDOM)
    End Sub

    ''' <summary>
    ''' A new profile holding a copy of the source's values.
    ''' </summary>
    Public Sub New(profileName As String, sourceProfile As clsProfile)
        ' Name is set here because CopyFrom copies neither the name nor the default flag, so a
        ' copy of a default profile is an ordinary profile that Save(RegistryKey) will write.
        m_Name = profileName
        m_Advanced = New Profile.clsProfileAdvanced
        CopyFrom(sourceProfile)
    End Sub


    Public Sub Save(profilesRootKey As RegistryKey)
        ' Default profiles are written only through Save(XmlDocument).
        If m_Default Then Exit Sub

        Dim profileKey As RegistryKey

        ' CreateSubKey opens the key if it exists, so values overwrite old ones one by one and
        ' values not written here stay.
        profileKey = profilesRootKey.CreateSubKey(m_Name)

        With profileKey
            Try
                .SetValue("AspectRatio", m_AspectRatio)

                .SetValue("CommandLineParameters", m_CommandLineParameters)

                ' SetValue stores Booleans and the Single gamma as strings, which is why the
                ' constructor reads them back with CBool and RegistrySingle.
                .SetValue("FullScreen", m_FullScreen)
                .SetValue("WindowLeft", m_WindowRectangle.Left)
                .SetValue("WindowTop", m_WindowRectangle.Top)
                .SetValue("WindowWidth", m_WindowRectangle.Width)
                .SetValue("WindowHeight", m_WindowRectangle.Height)

                .SetValue("RefreshRate", m_RefreshRate)
                .SetValue("Width", m_Resolution.Width)
                .SetValue("Height", m_Resolution.Height)

                .SetValue("VSync", m_VSync)

                .SetValue("Gamma", m_Gamma)

                m_Advanced.Save(profileKey)

            Finally
                ' The key is closed even when a write or the advanced save throws; the exception
                ' still reaches the caller.
                .Close()
            End Try
        End With
    End Sub

    Public Sub Save(hardwareSettingsConfigXMLDOM As Xml.XmlDocument)
        Dim graphicsCardKeyNodes As Xml.XmlNode
        Dim graphicsCardValueNode As Xml.XmlNode

        Dim settingsNode As Xml.XmlNode
        Dim rootNode As Xml.XmlElement

        ' A missing document is ignored without error.
        If hardwareSettingsConfigXMLDOM Is Nothing Then Exit Sub

        rootNode = hardwareSettingsConfigXMLDOM.DocumentElement

        graphicsCardValueNode = rootNode.SelectSingleNode("graphics_card/resolution")

        If graphicsCardValueNode IsNot Nothing Then
            With m_Resolution

                settingsNode = graphicsCardValueNode.SelectSingleNode("refreshRate")

                SetAttributeValue(hardwareSettingsConfigXMLDOM, graphicsCardValueNode, "width", .Width.ToString())
                SetAttributeValue(hardwareSettingsConfigXMLDOM, graphicsCardValueNode, "height", .Height.ToString())
                SetAttributeValue(hardwareSettingsConfigXMLDOM, graphicsCardValueNode, "aspect", m_AspectRatio.ToString)
                SetAttributeValue(hardwareSettingsConfigXMLDOM, graphicsCardValueNode, "fullscreen", IIf(m_FullScreen, "true", "false").ToString)
                ' The two flags use different text forms, "true"/"false" and "1"/"0".
                SetAttributeValue(hardwareSettingsConfigXMLDOM, graphicsCardValueNode, "vsync", IIf(m_VSync, "1", "0").ToString)

                If settingsNode IsNot Nothing Then
                    SetAttributeValue(hardwareSettingsConfigXMLDOM, settingsNode, "rate", m_RefreshRate.ToString())
                Else
                    ' The resolution attributes are already written by now, so this leaves the
                    ' document partly updated and skips gamma and the advanced settings.
                    Throw New Exception("Failed to set the refresh rate value")
                End If
            End With
        Else
            Throw New Exception("Failed to set the resolution values")
        End If

        graphicsCardKeyNodes = rootNode.SelectSingleNode("graphics_card/gamma")

        If graphicsCardKeyNodes IsNot Nothing Then
            ' One decimal with the leading digit suppressed: 1.5 gives "1.5", and the minimum 0.5
            ' gives ".5".
            SetAttributeValue(hardwareSettingsConfigXMLDOM, graphicsCardKeyNodes, "level", FormatNumber(m_Gamma, 1, TriState.False, TriState.False, TriState.False))
        Else
            Throw New Exception("Failed to set the gamma level")
        End If

        rootNode = Nothing

        ' Reached only when the resolution, refreshRate and gamma nodes all exist.
        m_Advanced.Save(hardwareSettingsConfigXMLDOM)
    End Sub

    ''' <summary>
    ''' Keeps this profile's own advanced-settings object and fills it from the source's; Gamma is
    ''' copied into the field without passing through the clamp.
    ''' </summary>
    Public Sub CopyFrom(sourceProfile As clsProfile)
        With sourceProfile
            m_AspectRatio = .AspectRatio
            m_CommandLineParameters = .CommandLineParameters
            m_FullScreen = .FullScreen
            m_Gamma = .Gamma
            m_RefreshRate = .RefreshRate
            m_Resolution = .Resolution
            m_VSync = .VSync
            m_WindowRectangle = .WindowRectangle

            m_Advanced.CopyFrom(.Advanced)
        End With
    End Sub


    ''' <summary>
    ''' Returns 0 when the value is missing (IsNumeric of Nothing is False), not numeric, or cannot
    ''' convert: "42" gives 42, "abc" gives 0, and a number beyond Integer range hits the Catch and
    ''' gives 0.
    ''' </summary>
    Private Function RegistryInteger(key As RegistryKey, name As String) As Integer
        If IsNumeric(key.GetValue(name)) Then
            Try
                RegistryInteger = key.GetValue(name)
            Catch
                RegistryInteger = Nothing
            End Try
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Same fallback to 0 as RegistryInteger; for gamma, the setter then raises that 0 to 0.5.
    ''' </summary>
    Private Function RegistrySingle(key As RegistryKey, name As String) As Single
        If IsNumeric(key.GetValue(name)) Then
            Try
                RegistrySingle = key.GetValue(name)
            Catch
                RegistrySingle = Nothing
            End Try
        Else
            Return Nothing
        End If
    End Function


    Public ReadOnly Property [Default] As Boolean
        Get
            Return m_Default
        End Get
    End Property

    ''' <summary>
    ''' After a rename, Save(RegistryKey) writes to a subkey under the new name; nothing here
    ''' removes the key stored under the old name.
    ''' </summary>
    Public Property Name As String
        Get
            Return m_Name
        End Get
        Set(value As String)
            m_Name = value
        End Set
    End Property

    Public Property Resolution As Size
        Get
            Return m_Resolution
        End Get
        Set(value As Size)
            m_Resolution = value
        End Set
    End Property

    Public Property RefreshRate As Integer
        Get
            Return m_RefreshRate
        End Get
        Set(value As Integer)
            m_RefreshRate = value
        End Set
    End Property

    Public Property AspectRatio As String
        Get
            Return m_AspectRatio
        End Get
        Set(value As String)
            m_AspectRatio = value
        End Set
    End Property

    Public Property FullScreen As Boolean
        Get
            Return m_FullScreen
        End Get
        Set(value As Boolean)
            m_FullScreen = value
        End Set
    End Property

    Public Property WindowRectangle As Rectangle
        Get
            Return m_WindowRectangle
        End Get
        Set(value As Rectangle)
            m_WindowRectangle = value
        End Set
    End Property

    Public Property VSync As Boolean
        Get
            Return m_VSync
        End Get
        Set(value As Boolean)
            m_VSync = value
        End Set
    End Property

    Public Property Gamma As Single
        Get
            Return m_Gamma
        End Get
        Set(value As Single)
            ' For example, 1.2 is kept, 0.2 becomes 0.5 and 3.0 becomes 2.5; NaN fails both
            ' comparisons and so becomes 2.5.
            If (value >= GAMMA_MINIMUM_VALUE) And (value <= GAMMA_MAXIMUM_VALUE) Then
                m_Gamma = value
            ElseIf value < GAMMA_MINIMUM_VALUE Then
                m_Gamma = GAMMA_MINIMUM_VALUE
            Else
                m_Gamma = GAMMA_MAXIMUM_VALUE
            End If
        End Set
    End Property

    Public Property CommandLineParameters As String
        Get
            Return m_CommandLineParameters
        End Get
        Set(value As String)
            m_CommandLineParameters = value
        End Set
    End Property


    ''' <summary>
    ''' Read-only, so each profile keeps one advanced-settings object for its whole life, and
    ''' callers change it in place.
    ''' </summary>
    Public ReadOnly Property Advanced As Profile.clsProfileAdvanced
        Get
            Return m_Advanced
        End Get
    End Property
End Class
