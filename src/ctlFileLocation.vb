' A user control that pairs a caption label with a file path text box and a browse button, and
' tracks whether the path names an existing file. Every text change, whether typed, browsed,
' trimmed or set through Filename, recolours the caption, sets the modified flag and raises
' Modified. Only the Filename setter clears the flag afterwards. ValidateData reports problems in
' message boxes worded with FileDescription.
Imports System.IO

<System.ComponentModel.DefaultEvent("Modified")> Public Class ctlFileLocation

    Dim m_BrowseTitle As String = ""
    Dim m_Filter As String = ""
    Dim m_FileDescription As String = ""
    Dim m_Modified As Boolean = False

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The box starts empty, so the caption shows red until a path to an existing file is
        ' entered.
        UpdateFileStatus()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Function IsValidFilename() As Boolean
        ' File.Exists returns False for an empty path and for a directory, so only an existing
        ' file counts.
        Return File.Exists(txtFilename.Text)
    End Function

    Public Function ValidateData() As Boolean
        ' Whitespace-only text is reported as unspecified rather than invalid, because the blank
        ' check runs before the existence check.
        If txtFilename.Text.Trim = String.Empty Then
            MsgBox("The " & m_FileDescription & " location has not been specified")
            Return False
        End If

        If Not IsValidFilename() Then
            MsgBox("The " & m_FileDescription & " location is invalid")
            Return False
        End If

        Return True
    End Function

    Private Sub UpdateFileStatus()
        If File.Exists(txtFilename.Text) Then
            lblCaption.ForeColor = Drawing.Color.FromKnownColor(KnownColor.WindowText)
        Else
            lblCaption.ForeColor = Color.Red
        End If
    End Sub

    Public Event Modified()

    Private Sub txtFilename_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFilename.TextChanged
        UpdateFileStatus()
        m_Modified = True
        RaiseEvent Modified()
    End Sub

    Private Sub txtFilename_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFilename.Validated
        ' Trimming changes Text when spaces were present, which fires TextChanged and so marks the
        ' control modified.
        txtFilename.Text = txtFilename.Text.Trim
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        Using file As New OpenFileDialog
            With file
                .Title = m_BrowseTitle
                .Filter = m_Filter
                ' Seeding the dialog with the current path opens it at that file; cancelling
                ' leaves the text box untouched.
                .FileName = txtFilename.Text
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    txtFilename.Text = .FileName
                End If
            End With
        End Using
    End Sub

    Public Property Caption() As String
        Get
            Return lblCaption.Text
        End Get
        Set(ByVal value As String)
            lblCaption.Text = value
        End Set
    End Property

    Public Property BrowseTitle() As String
        Get
            Return m_BrowseTitle
        End Get
        Set(ByVal value As String)
            m_BrowseTitle = value
        End Set
    End Property

    Public Property Filter() As String
        Get
            Return m_Filter
        End Get
        Set(ByVal value As String)
            m_Filter = value
        End Set
    End Property

    Public Property Filename() As String
        Get
            Return txtFilename.Text
        End Get
        Set(ByVal value As String)
            txtFilename.Text = value
            txtFilename.SelectionStart = 0
            ' Assigning Text above has already fired TextChanged, which set the flag and raised
            ' Modified; clearing it after the assignment makes a programmatic load count as
            ' unmodified.
            m_Modified = False
        End Set
    End Property

    Public Property FileDescription() As String
        Get
            Return m_FileDescription
        End Get
        Set(ByVal value As String)
            m_FileDescription = value
        End Set
    End Property

    Public ReadOnly Property IsModified() As Boolean
        Get
            Return m_Modified
        End Get
    End Property

End Class
