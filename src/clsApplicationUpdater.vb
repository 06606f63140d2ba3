Imports System.Xml
Imports System.Net
Imports System.IO
Imports Microsoft.VisualBasic.FileIO

''' <summary>
''' Reads an XML update definition from a URL, decides whether it offers a newer version of the
''' running application, and then lets a GUI show the change text and download the file.
''' IsNewVersionAvailable must succeed first, because Download and SuggestedSaveAsFilename do
''' nothing until it has stored a verified download URL.
''' </summary>
Public Class clsApplicationUpdater

    Private Const INCLUDE_SIMULATED_DELAY As Boolean = False ' For demo purposes only
    ''' <summary>
    ''' Attribute on the root element whose value must match the running product name before
    ''' anything else in the document is used.
    ''' </summary>
    Private Const APPLICATION_NAME_ATTR As String = "Name"
    ''' <summary>
    ''' Direct child of the root that carries the VersionNumber and DownloadPath attributes, and
    ''' that also holds the VersionChange elements.
    ''' </summary>
    Private Const LATESTVERSION_EL As String = "LatestVersion"
    Private Const LATESTVERSION_VERSIONNUMBER_ATTR As String = "VersionNumber"
    Private Const LATESTVERSION_DOWNLOADPATH_ATTR As String = "DownloadPath"
    Private Const VERSIONCHANGE_EL As String = "VersionChange"
    Private Const VERSIONCHANGE_VERSIONNUMBER_ATTR As String = "VersionNumber"

    Private m_ApplicationUpdateDefinitionURL As String
    ''' <summary>
    ''' Once this is True, later calls to IsNewVersionAvailable skip all network work and return
    ''' True. Any failure leaves it False, so the next call tries again.
    ''' </summary>
    Private m_ApplicationUpdateDetermined As Boolean
    ''' <summary>
    ''' While this is empty, no download location has been verified and both Download and
    ''' SuggestedSaveAsFilename return without doing anything.
    ''' </summary>
    Private m_DownloadURL As String
    ''' <summary>
    ''' Set whenever the document's version parses, even if it is not newer than the running one, so
    ''' AvailableVersion can report an equal or older version after a False result.
    ''' </summary>
    Private m_AvailableVersion As System.Version
    Private m_ChangeDescription As String
    ''' <summary>
    ''' A handler stops the transfer by setting cancelDownload to True. totalBytes is the response
    ''' ContentLength, which is -1 when the server sends no length.
    ''' </summary>
    Public Event DownloadProgress(ByVal bytesSoFar As Long, ByVal totalBytesToDownload As Long, ByRef cancelDownload As Boolean)

    ''' <summary>
    ''' Only stores the URL; no network access happens until IsNewVersionAvailable is called.
    ''' </summary>
    Public Sub New(ByVal applicationUpdateDefinitionURL As String)
        m_ApplicationUpdateDefinitionURL = applicationUpdateDefinitionURL
        m_ApplicationUpdateDetermined = False
        m_DownloadURL = String.Empty
    End Sub

    ' Step 1, but note step 2 and 3 will not immediately follow because a part 1 of 2 
    ' event model is employed to accomodate an integrated GUI architecture. We therefore
    ' need to poll IsNewVersionAvailable and present details in the calling GUI.
    ' Once done we can then move onto steps 2 and 3
    ' Returns false if no update is available or can be determined.
    Public Function IsNewVersionAvailable() As Boolean
        If m_ApplicationUpdateDetermined = False Then
            ' The definition URL is requested here once as a probe, and again by XmlReader.Create
            ' below.
            If DoesURLExist(m_ApplicationUpdateDefinitionURL) = True Then
                Dim applicationUpdateXML As New XmlDocument

                Try
                    Dim readerSettings As New XmlReaderSettings()
                    ' A document containing a DOCTYPE then throws during Load. The Catch below
                    ' swallows it and the result is False.
                    readerSettings.DtdProcessing = DtdProcessing.Prohibit
                    Using updateReader As XmlReader = XmlReader.Create(m_ApplicationUpdateDefinitionURL, readerSettings)
                        applicationUpdateXML.Load(updateReader)
                    End Using

                    ' Can we read this listing OK and is is for us?
                    If ValidateApplicationName(applicationUpdateXML) = True Then

                        ' Do we need to update?
                        m_AvailableVersion = AvailableVersionToDownload(applicationUpdateXML)

                        ' Nothing means there is no LatestVersion element or no VersionNumber
                        ' attribute. A malformed version string throws instead and lands in the
                        ' Catch.
                        If Not m_AvailableVersion Is Nothing Then
                            ' Version compares component by component, so 1.10.0 is greater than
                            ' 1.9.5 because 10 > 9, which a string comparison would get wrong.
                            If m_AvailableVersion > My.Application.Info.Version Then

                                ' Is the actual update available for us to download
                                Dim downloadURL As String = ApplicationFileDownloadURL(applicationUpdateXML)

                                ' Empty when DownloadPath is missing or its URL cannot be fetched.
                                ' The state then stays undetermined and the whole check repeats on
                                ' the next call.
                                If downloadURL <> String.Empty Then
                                    DetermineChangeDescription(applicationUpdateXML)
                                    m_DownloadURL = downloadURL
                                    ' Set last, so a True result guarantees that the download URL
                                    ' and the change description are already filled in.
                                    m_ApplicationUpdateDetermined = True
                                End If
                            End If
                        End If
                    End If
                Catch ex As Exception
                    ' Swallow - will eventually fall to return below
                End Try
            End If
        End If

        Return m_ApplicationUpdateDetermined
    End Function

    ''' <summary>
    ''' Expects IsNewVersionAvailable to have returned True first. Without that, the method returns
    ''' silently, although the existing-file check still runs and can throw.
    ''' </summary>
    Public Sub Download(ByVal saveAsPath As String)
        ' Refuses to overwrite an existing file, because FileMode.Create below would otherwise
        ' truncate it.
        If File.Exists(saveAsPath) = True Then
            Throw New Exception("The target file path already exists")
        End If


        If m_DownloadURL <> String.Empty Then

            ' Write the file ensuring a reasonable size buffer
            Dim targetFileStream As New FileStream(saveAsPath, FileMode.Create)
            ' Holds 4096 bytes, so each Read moves at most 4096 bytes.
            Dim fileBuffer(4095) As Byte
            Dim bytesRead As Integer = 0
            Dim bytesCumulativeRead As Integer = 0
            Dim response As HttpWebResponse = Nothing
            Dim request As HttpWebRequest = Nothing
            Dim responseStream As Stream = Nothing
            Dim totalBytes As Long = 0
            Dim cancelDownload As Boolean = False

            Try
                request = DirectCast(WebRequest.Create(m_DownloadURL), HttpWebRequest)
                response = DirectCast(request.GetResponse(), HttpWebResponse)
                responseStream = response.GetResponseStream()
                totalBytes = response.ContentLength

                ' Download in chunks
                Do
                    ' Read may return fewer bytes than the buffer holds, and it returns 0 only at
                    ' the end of the stream.
                    bytesRead = responseStream.Read(fileBuffer, 0, fileBuffer.Length)

                    If bytesRead <> 0 Then
                        targetFileStream.Write(fileBuffer, 0, bytesRead)

                        ' Perform the cumulative calculation in an int and
                        ' create a separate long for the event args.
                        ' The int might look negative in the immediate window
                        ' for large files. Perhaps consider in USHORT/short?
                        bytesCumulativeRead = bytesCumulativeRead + bytesRead
                        ' If every read fills the buffer, a 10,000-byte file raises this event
                        ' with 4096, 8192 and then 10000. The loop condition checks a cancel set
                        ' by the handler only after the current chunk has been written.
                        RaiseEvent DownloadProgress(bytesCumulativeRead, totalBytes, cancelDownload)
                    End If
                Loop While bytesRead > 0 And cancelDownload = False
                ' End of this while condition indicates we may have just completed the last
                ' read OR maybe we were asked to stop the download so...
                RaiseEvent DownloadProgress(bytesCumulativeRead, totalBytes, False)

            Catch ex As Exception
                ' The original exception is kept as the InnerException.
                Throw New Exception("Failed to download application update", ex)
            Finally
                ' Cleanup
                Try
                    If Not responseStream Is Nothing Then responseStream.Close()
                    If Not response Is Nothing Then response = Nothing
                    If Not targetFileStream Is Nothing Then
                        ' The file stream has to be closed before the delete below, which could
                        ' not remove a file that is still open.
                        targetFileStream.Close()
                        targetFileStream = Nothing
                    End If
                    ' Only a cancelled download removes the partial file. After an exception the
                    ' file written so far is left on disk.
                    If cancelDownload = True Then File.Delete(saveAsPath)
                Catch ex As Exception
                    ' Swallow any finally block exceptions
                End Try
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Joins the My Documents folder with the last segment of the download URL. For example, a URL
    ''' ending in /setup.msi yields MyDocuments\setup.msi. Returns empty before a successful check.
    ''' </summary>
    Public Function SuggestedSaveAsFilename() As String
        If m_DownloadURL <> String.Empty Then
            Try
                Dim targetDirectory As String = SpecialDirectories.MyDocuments
                If targetDirectory Is DBNull.Value Then targetDirectory = String.Empty
                Return Path.Combine(targetDirectory, Path.GetFileName(m_DownloadURL))
            Catch ex As Exception
                ' Swallow - will eventually fall to return below
            End Try
        End If

        Return String.Empty
    End Function

    ''' <summary>
    ''' Any exception counts as not existing, including error HTTP statuses, for which GetResponse
    ''' throws a WebException. The class also uses this to verify the download path.
    ''' </summary>
    Public Function DoesURLExist(ByVal URL As String) As Boolean
        ' Try to open a HttpWebRequest for the given URL
        ' See WebProxy for corporate proxy server access
        Dim request As HttpWebRequest = DirectCast(WebRequest.Create(URL), HttpWebRequest)
        Dim response As HttpWebResponse = Nothing

        Try
            ' GetResponse sends a full request rather than a header-only probe.
            response = DirectCast(request.GetResponse(), HttpWebResponse)
            Return True
        Catch e As Exception
            ' No access, does not exist, bad planning or just being fussy!
            Return False
        Finally
            ' Cleanup
            Try
                If Not request Is Nothing Then request = Nothing
                ' Closing the response releases the connection for the requests that follow.
                If Not response Is Nothing Then response.Close()
            Catch ex As Exception
                ' Swallow
            End Try
        End Try
    End Function

    Private Function ValidateApplicationName(ByVal xmlDOM As XmlDocument) As Boolean
        If Not xmlDOM Is Nothing Then
            Dim rootElement As XmlElement = xmlDOM.DocumentElement
            ' The comparison ignores case, so the attribute value "myapp" matches the product name
            ' "MyApp".
            Return rootElement.GetAttribute(APPLICATION_NAME_ATTR).ToLower = My.Application.Info.ProductName.ToLower
        End If
        Return False
    End Function

    Private Function AvailableVersionToDownload(ByVal xmlDOM As XmlDocument) As System.Version
        If Not xmlDOM Is Nothing Then
            Dim rootElement As XmlElement = xmlDOM.DocumentElement

            ' A bare element name in XPath matches only direct children of the root, and the first
            ' match is used if there are several.
            Dim latestVersionElement As XmlNode = rootElement.SelectSingleNode(LATESTVERSION_EL)
            If Not latestVersionElement Is Nothing Then
                Dim versionNo As XmlNode = latestVersionElement.Attributes.GetNamedItem(LATESTVERSION_VERSIONNUMBER_ATTR)
                If Not versionNo Is Nothing Then
                    ' The string needs two to four numeric parts. A value such as "1" or "1.a"
                    ' throws here, and the exception propagates to the caller's Catch.
                    Return New System.Version(versionNo.Value)
                End If
            End If

            rootElement = Nothing
        End If

        Return Nothing
    End Function

    Private Function ApplicationFileDownloadURL(ByVal xmlDOM As XmlDocument) As String
        If Not xmlDOM Is Nothing Then
            Dim rootElement As XmlElement = xmlDOM.DocumentElement
            Dim latestVersionElement As XmlNode = rootElement.SelectSingleNode(LATESTVERSION_EL)
            If Not latestVersionElement Is Nothing Then
                Dim downLoadPath As XmlNode = latestVersionElement.Attributes.GetNamedItem(LATESTVERSION_DOWNLOADPATH_ATTR)
                If Not downLoadPath Is Nothing Then
                    Dim downloadCandidateURL As String = downLoadPath.Value
                    ' A second network request, so a download path that cannot be reached yields
                    ' an empty result rather than a URL that would later fail.
                    If DoesURLExist(downloadCandidateURL) = True Then
                        Return downloadCandidateURL
                    End If
                End If
            End If

            rootElement = Nothing
        End If
        Return String.Empty
    End Function

    Private Sub DetermineChangeDescription(ByVal xmlDOM As XmlDocument)
        ' Reset on every call, so text from an earlier check never carries over.
        m_ChangeDescription = String.Empty

        If Not xmlDOM Is Nothing Then
            Dim rootElement As XmlElement = xmlDOM.DocumentElement
            Dim latestVersionElement As XmlNode = rootElement.SelectSingleNode(LATESTVERSION_EL)
            If Not latestVersionElement Is Nothing Then
                ' Entries are used in document order, not sorted. Each one is parsed inside its
                ' own Try, so a bad version number skips only that entry.
                For Each versionChangeElement As XmlElement In latestVersionElement.SelectNodes(VERSIONCHANGE_EL)
                    Try
                        Dim changeVersion As New System.Version(versionChangeElement.GetAttribute(VERSIONCHANGE_VERSIONNUMBER_ATTR))
                        If changeVersion > My.Application.Info.Version Then
                            If m_ChangeDescription = String.Empty Then
                                m_ChangeDescription = "Changes since v" & My.Application.Info.Version.ToString
                                m_ChangeDescription = m_ChangeDescription + vbCrLf + New String("-"c, m_ChangeDescription.Length) + vbCrLf + vbCrLf
                            End If
                            Me.m_ChangeDescription = m_ChangeDescription + "V" + changeVersion.ToString + vbCrLf + New String("-"c, ("V" & changeVersion.ToString).Length) + vbCrLf + vbCrLf

                            For Each changeLine As XmlElement In versionChangeElement.SelectNodes("Line")
                                ' Every Line child becomes " - text" followed by a blank line.
                                m_ChangeDescription = m_ChangeDescription + " - " + changeLine.InnerText + vbCrLf + vbCrLf
                            Next
                        End If
                    Catch ex As Exception
                        ' Swallow
                    End Try

                Next

            End If
            rootElement = Nothing
        End If
    End Sub

    Public ReadOnly Property AvailableVersion() As System.Version
        Get
            ' Returns Nothing before any check, or when the document has no usable LatestVersion.
            Return m_AvailableVersion
        End Get
    End Property

    Public ReadOnly Property ChangeDescription() As String
        Get
            ' In Visual Basic a string that is Nothing compares equal to String.Empty, so the
            ' placeholder is also returned before any check. Once stored, the placeholder stays
            ' until DetermineChangeDescription runs again.
            If m_ChangeDescription = String.Empty Then m_ChangeDescription = "No new version description available"
            Return m_ChangeDescription
        End Get
    End Property

End Class
