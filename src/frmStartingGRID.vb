''' <summary>
''' Constructs a form that shows the given caption in its label.
''' </summary>
Public Class frmStartingGRID

    Public Sub New(ByVal caption As String)
        Me.InitializeComponent()

        Me.lblCaption.Text = caption
    End Sub

End Class
