' Stand-in for the game (stubs/, see README): opens a window titled as the game that shows the
' command line it was started with, and nothing more.
Imports System.Windows.Forms

Public Module StandInGame
    Public Sub Main()
        Dim window As New Form With {.Text = "GRID", .Width = 480, .Height = 160}
        window.Controls.Add(New Label With {.Dock = DockStyle.Fill, .Text = "Command line: " & Microsoft.VisualBasic.Command()})
        Application.Run(window)
    End Sub
End Module
