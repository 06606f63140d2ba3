Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' Binding port 0 lets the system choose a free loopback port. The probe is stopped at once so
''' HttpListener can take that port, and the base URL ends in a slash because HttpListener prefixes
''' must.
''' </summary>
Public Class ApplicationUpdaterTests
    Implements IDisposable

    Private ReadOnly m_Listener As New HttpListener
    Private ReadOnly m_Files As New Dictionary(Of String, Byte())
    Private ReadOnly m_BaseURL As String
    ''' <summary>
    ''' One {bytesSoFar, totalBytesToDownload} pair for each DownloadProgress event, in the order
    ''' the events were raised.
    ''' </summary>
    Private m_Progress As New List(Of Long())

    ''' <summary>
    ''' Serves m_Files on a free loopback port for as long as the test runs.
    ''' </summary>
    Public Sub New()
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        m_BaseURL = "http://127.0.0.1:" & CType(probe.LocalEndpoint, IPEndPoint).Port & "/"
        probe.Stop()
        m_Listener.Prefixes.Add(m_BaseURL)
        m_Listener.Start()
        ' A background thread does not keep the test process alive after the tests end.
        Dim server As New Thread(AddressOf Serve) With {.IsBackground = True}
        server.Start()
    End Sub

    Private Sub Serve()
        Try
            Do
                ' GetContext blocks until a request arrives and throws once the listener is
                ' stopped or closed, which is the only way out of this loop.
                Dim context As HttpListenerContext = m_Listener.GetContext()
                Dim body As Byte() = Nothing
                ' A request for "/definition.xml" becomes the key "definition.xml". Any name not
                ' in m_Files gets a 404, which is how a test makes a definition unreachable.
                If m_Files.TryGetValue(context.Request.Url.AbsolutePath.TrimStart("/"c), body) Then
                    context.Response.ContentLength64 = body.Length
                    context.Response.OutputStream.Write(body, 0, body.Length)
                Else
                    context.Response.StatusCode = 404
                End If
                context.Response.Close()
            Loop
        Catch ex As Exception
            ' The listener was stopped.
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Listener.Close()
    End Sub

    Private Function Definition(applicationName As String, versionNumber As Version) As Byte()
        Return Text.Encoding.UTF8.GetBytes(
            "<Application Name=""" & applicationName & """>" &
            "<LatestVersion VersionNumber=""" & versionNumber.ToString() & """ DownloadPath=""" & m_BaseURL & "update.bin"">" &
            "<VersionChange VersionNumber=""" & versionNumber.ToString() & """><Line>Faster start</Line><Line>New profiles</Line></VersionChange>" &
            "<VersionChange VersionNumber=""0.0.0.1""><Line>Old change</Line></VersionChange>" &
            "</LatestVersion></Application>")
    End Function

    Private Function NewerVersion() As Version
        Return New Version(Global.GRIDLauncher.My.MyProject.Application.Info.Version.Major + 1, 0, 0, 0)
    End Function

    ''' <summary>
    ''' cancelDownload is left False, so the download runs to the end.
    ''' </summary>
    Private Sub Updater_DownloadProgress(bytesSoFar As Long, totalBytesToDownload As Long, ByRef cancelDownload As Boolean)
        m_Progress.Add({bytesSoFar, totalBytesToDownload})
    End Sub

    <Fact>
    Public Sub NewerVersionIsFoundWithItsChanges()
        m_Files("definition.xml") = Definition(Global.GRIDLauncher.My.MyProject.Application.Info.ProductName, NewerVersion())
        m_Files("update.bin") = {1}

        Dim updater As New clsApplicationUpdater(m_BaseURL & "definition.xml")

        Assert.True(updater.IsNewVersionAvailable())
        Assert.Equal(NewerVersion(), updater.AvailableVersion)
        ' Only the lines of the change matching the latest version are expected, each shown after
        ' " - ".
        Assert.Contains(" - Faster start", updater.ChangeDescription)
        Assert.Contains(" - New profiles", updater.ChangeDescription)
        Assert.DoesNotContain("Old change", updater.ChangeDescription)
        Assert.Equal("update.bin", Path.GetFileName(updater.SuggestedSaveAsFilename()))
    End Sub

    <Fact>
    Public Sub DownloadIsWrittenWholeWithProgressReported()
        ' An upper bound of 10000 gives 10001 bytes. Seed 7 makes every run serve the same data,
        ' and the test expects more than one progress report for it.
        Dim content(10000) As Byte
        Call New Random(7).NextBytes(content)
        m_Files("definition.xml") = Definition(Global.GRIDLauncher.My.MyProject.Application.Info.ProductName, NewerVersion())
        m_Files("update.bin") = content
        Dim target As String = Path.Combine(UseTestRegistryAndFolder(), "update.bin")

        Dim updater As New clsApplicationUpdater(m_BaseURL & "definition.xml")
        AddHandler updater.DownloadProgress, AddressOf Updater_DownloadProgress
        Assert.True(updater.IsNewVersionAvailable())
        updater.Download(target)

        Assert.Equal(content, File.ReadAllBytes(target))
        Assert.True(m_Progress.Count > 1)
        ' The last report must show every byte received, {10001, 10001}.
        Assert.Equal({content.LongLength, content.LongLength}, m_Progress(m_Progress.Count - 1))
        ' A second download to an existing path is refused with this message.
        Assert.Equal("The target file path already exists", Assert.Throws(Of Exception)(Sub() updater.Download(target)).Message)
    End Sub

    <Fact>
    Public Sub NoUpdateIsReportedForAnUnreachableForeignOrCurrentDefinition()
        m_Files("foreign.xml") = Definition("Another Program", NewerVersion())
        m_Files("current.xml") = Definition(Global.GRIDLauncher.My.MyProject.Application.Info.ProductName, Global.GRIDLauncher.My.MyProject.Application.Info.Version)
        m_Files("update.bin") = {1}

        ' missing.xml gets a 404, foreign.xml names another application, and current.xml offers
        ' the launcher's own version, so none counts as an update.
        Assert.False(New clsApplicationUpdater(m_BaseURL & "missing.xml").IsNewVersionAvailable())
        Assert.False(New clsApplicationUpdater(m_BaseURL & "foreign.xml").IsNewVersionAvailable())
        Dim current As New clsApplicationUpdater(m_BaseURL & "current.xml")
        Assert.False(current.IsNewVersionAvailable())
        Assert.True(current.DoesURLExist(m_BaseURL & "current.xml"))

        ' With the listener stopped the same URL is unreachable, and the check must return False
        ' rather than throw.
        m_Listener.Stop()
        Assert.False(New clsApplicationUpdater(m_BaseURL & "current.xml").IsNewVersionAvailable())
    End Sub

End Class
