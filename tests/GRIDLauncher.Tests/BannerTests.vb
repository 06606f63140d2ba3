Public Class BannerTests

    ''' <summary>
    ''' The launcher waits for AnimationFinished before it enables its controls. Windows checks,
    ''' under a debugger, that only the UI thread uses a control's window handle.
    ''' </summary>
    <Fact>
    Public Sub BannerFinishesItsAnimationAndShowsTheImageLastSet()
        Dim checkedBefore As Boolean = Control.CheckForIllegalCrossThreadCalls
        Control.CheckForIllegalCrossThreadCalls = True
        Try
            Using banner As New ctlGridBanner
                Dim finished As Boolean = False
                AddHandler banner.AnimationFinished, Sub() finished = True
                banner.CreateControl()
                Dim waited As Stopwatch = Stopwatch.StartNew()
                While Not finished AndAlso waited.Elapsed.TotalSeconds < 10
                    Application.DoEvents()
                    Threading.Thread.Sleep(20)
                End While
                Assert.True(finished)

                Assert.Equal(Color.Red.ToArgb(), ShownColour(banner, Color.Red).ToArgb())
                Assert.Equal(Color.Blue.ToArgb(), ShownColour(banner, Color.Blue).ToArgb())
            End Using
        Finally
            Control.CheckForIllegalCrossThreadCalls = checkedBefore
        End Try
    End Sub

    ''' <summary>
    ''' Sets a plain picture of one colour as the banner's image and returns the colour painted in
    ''' the middle of the banner.
    ''' </summary>
    Private Function ShownColour(banner As ctlGridBanner, colour As Color) As Color
        Dim picture As New Bitmap(10, 10)
        Using pictureGraphics As Graphics = Graphics.FromImage(picture)
            pictureGraphics.Clear(colour)
        End Using
        banner.Image = picture
        Using shown As New Bitmap(banner.Width, banner.Height)
            banner.DrawToBitmap(shown, New Rectangle(Point.Empty, banner.Size))
            Return shown.GetPixel(banner.Width \ 2, banner.Height \ 2)
        End Using
    End Function

End Class
