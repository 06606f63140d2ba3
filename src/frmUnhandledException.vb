''' <summary>
''' Shows an exception's message and stack trace in a modal dialog: DisplayException fills both text
''' boxes and then blocks in ShowDialog, the load handler makes Enter close the form, and the link
''' copies both texts to the clipboard.
''' </summary>
Public Class frmUnhandledException
    Public Sub DisplayException(ByVal ex As Exception)
        If Not ex Is Nothing Then
            txtException.Text = ex.Message
            txtCallstack.Text = ex.StackTrace

            Me.ShowDialog()
        End If
    End Sub

    Private Sub frmUnhandledException_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = My.Application.Info.Title
        Me.AcceptButton = Me.cmdClose
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub lnkCopy_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCopy.LinkClicked
        Try
            Clipboard.Clear()
            ' The copied text puts the message under an "Error:" heading and the stack trace under
            ' a "Details:" heading, each heading underlined with dashes.
            Clipboard.SetText("Error:" & vbNewLine & "------" & vbNewLine & vbNewLine & txtException.Text & vbNewLine & vbNewLine & "Details:" & vbNewLine & "--------" & vbNewLine & vbNewLine & txtCallstack.Text)
        Catch ex As Exception
            ' Clipboard access can fail, so the failure is shown in a message box and not raised
            ' again from this error dialog.
            MsgBox("Cannot copy to clipboard: " & ex.Message)
        End Try
    End Sub

End Class
