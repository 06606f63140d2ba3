' Paints a header strip with a diagonal gradient from white to the control's BackColor, a gray
' line along the bottom edge, and an optional icon near the right edge. Title and SubTitle read
' and write the two labels' text directly, while Icon is stored in a field and drawn during
' painting.
Imports System.Drawing.Drawing2D

Public Class ctlFormHeader
    Private m_Icon As Icon = Nothing

    Private Sub ctlFormHeader_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim gradientBrush As LinearGradientBrush
        With e.Graphics
            'paint background
            gradientBrush = New LinearGradientBrush(Me.ClientRectangle, Color.White, Me.BackColor, LinearGradientMode.ForwardDiagonal)
            .FillRectangle(gradientBrush, Me.ClientRectangle)
            ' The brush is created and released on every paint, because it is sized to the current
            ' ClientRectangle.
            gradientBrush.Dispose()

            'paint bottom line
            .DrawLine(Pens.Gray, Me.ClientRectangle.Left, Me.ClientRectangle.Bottom - 1, Me.ClientRectangle.Right, Me.ClientRectangle.Bottom - 1)

            'paint icon
            If m_Icon IsNot Nothing Then
                ' The icon sits 15 pixels in from the right and is centred vertically; for a
                ' 400x60 header and a 32x32 icon, it is drawn at x = 400 - 47 = 353 and y =
                ' CInt(28 / 2) = 14.
                .DrawIcon(m_Icon, Me.ClientRectangle.Width - (m_Icon.Width + 15), CInt((Me.ClientRectangle.Height - m_Icon.Height) / 2))
            End If
        End With
    End Sub


    Public Property Title() As String
        Get
            Return lblTitle.Text
        End Get
        Set(ByVal Value As String)
            lblTitle.Text = Value
        End Set
    End Property


    Public Property SubTitle() As String
        Get
            Return lblSubTitle.Text
        End Get
        Set(ByVal Value As String)
            lblSubTitle.Text = Value
        End Set
    End Property


    Public Property Icon() As Icon
        Get
            Return m_Icon
        End Get
        Set(ByVal Value As Icon)
            m_Icon = Value
            ' The icon is drawn only in Paint, so the control must repaint to show a new icon or
            ' remove an old one.
            Me.Invalidate()
        End Set
    End Property
End Class
