' Shows any exception the application leaves unhandled in a dedicated error form, with a plain
' critical message box as the fallback.
Namespace My

    Partial Friend Class MyApplication

        Private Sub MyApplication_UnhandledException(sender As Object, e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            Try
                Dim unhandledExceptionForm As New Global.GRIDLauncher.frmUnhandledException
                unhandledExceptionForm.DisplayException(e.Exception)
            Catch displayError As Exception
                ' Falls back only when the form itself fails, and it reports the original
                ' exception rather than the form's own error.
                DisplayStandardException(e.Exception)
            End Try
        End Sub

        Private Sub DisplayStandardException(ex As Exception)
            MsgBox("An unexpected error has occurred:" & vbCrLf & vbCrLf & ex.Message & vbCrLf & vbCrLf & ex.StackTrace & vbCrLf & vbCrLf & "The application will now shut down.", MsgBoxStyle.Critical, "Unexpected Error")
        End Sub
    End Class
End Namespace
