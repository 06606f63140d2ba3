''' <summary>
''' Plays a randomly chosen intro animation of a background image, then fades in a disclaimer image
''' in the bottom-right corner, and replays on click or timer tick when idle. A BackgroundWorker
''' advances m_AnimValue and m_AnimationType every 50 ms and calls ReportProgress, whose handler
''' invalidates the control. The Paint handler then draws the current frame from those two shared
''' fields. PrepareBackground lazily builds a width-scaled copy of Image and the disclaimer bitmap,
''' and SizeChanged or a new Image discards them so the next paint rebuilds them at the current
''' size.
''' </summary>
Public Class ctlGridBanner

    ' Public enums / constants, etc.
    Private Enum ANIMATION_TYPE
        None = 0
        Circle = 1
        FadeIn = 2
        Rotate = 3
        Horizontal = 4
        Vertical = 5
        Disclaimer = 6
    End Enum

    ' Private member vars, etc.
    Private m_InitialImage As Image = Nothing
    Private m_Background As Image = Nothing
    Private m_Disclaimer As Image = My.Resources.Disclaimer
    Private m_DisclaimerRect As New RectangleF
    Private WithEvents m_BackgroundAnim As System.ComponentModel.BackgroundWorker

    ' Animation vars
    Private m_AnimationType As ANIMATION_TYPE = ANIMATION_TYPE.Circle
    Private m_LastAnimationType As ANIMATION_TYPE = ANIMATION_TYPE.Circle
    ''' <summary>
    ''' Progress of the current animation, in units set by its type: a radius in pixels for Circle,
    ''' an alpha from 0 to 255 for FadeIn and Disclaimer, degrees from 0 to 90 for Rotate, and an
    ''' offset in pixels for Horizontal and Vertical.
    ''' </summary>
    Private m_AnimValue As Single = 0

    ' Public events, types, etc.
    Public Event AnimationFinished()

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        m_BackgroundAnim = New System.ComponentModel.BackgroundWorker
        With m_BackgroundAnim
            .WorkerSupportsCancellation = True
            .WorkerReportsProgress = True
        End With

        RunAnimation()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub RunAnimation(Optional ByVal startEventIfBusy As Boolean = True)
        With m_BackgroundAnim
            ' With False, as the click and timer handlers pass, a running animation is left alone;
            ' with True a busy worker is not restarted but reads the new type and reset value on
            ' its next step.
            If startEventIfBusy OrElse Not .IsBusy Then
                Dim r As New Random
                Dim randomType As ANIMATION_TYPE = m_LastAnimationType
                m_AnimValue = 0

                ' randomType starts as the last type, so the loop runs at least once. The upper
                ' bound of r.Next is exclusive, so it gives Circle to Vertical: None and Disclaimer
                ' are never picked, and the same type never plays twice in a row.
                Do While randomType = m_LastAnimationType OrElse _
                    randomType = ANIMATION_TYPE.Disclaimer
                    randomType = CType(r.Next(ANIMATION_TYPE.Circle, ANIMATION_TYPE.Disclaimer), ANIMATION_TYPE)
                Loop

                m_AnimationType = randomType
                ' Remembering the choice lets the loop above exclude it next time; the first run
                ' is never Circle because both fields start as Circle.
                m_LastAnimationType = m_AnimationType

                If Not .IsBusy Then
                    .RunWorkerAsync()
                End If
            End If
        End With
    End Sub

    Private ReadOnly Property Center() As Point
        Get
            Return New Point(CInt(Me.ClientRectangle.Width / 2), _
                             CInt(Me.ClientRectangle.Height / 2))
        End Get
    End Property

    ''' <summary>
    ''' Builds the cached images that Paint needs, only when they have been discarded. The
    ''' background copy is scaled to the client width with its aspect ratio kept: a 500-pixel-wide
    ''' control and a 1000 by 200 image give a 500 by 100 copy.
    ''' </summary>
    Private Sub PrepareBackground()
        ' Ensure that the background and disclaimer are double buffered images
        If m_Background Is Nothing And m_InitialImage IsNot Nothing Then
            ' Rescale our image to fit the width -- resizing human interface
            ' elements in an ugly way would be tedious otherwise
            Dim scaledBitmap As New Bitmap(Me.ClientRectangle.Width, _
                                           CInt(Me.ClientRectangle.Width * _
                                                m_InitialImage.Height / _
                                                m_InitialImage.Width))
            Dim newg As Graphics = Graphics.FromImage(scaledBitmap)
            newg.DrawImage(m_InitialImage, scaledBitmap.GetBounds(GraphicsUnit.Pixel))
            newg.Dispose()
            m_Background = scaledBitmap
        End If

        If m_Disclaimer Is Nothing Then
            ' Rect the disclaimer for positioning, then mix it with an opaque black
            ' block to make it fade in
            Dim disc As New Bitmap(My.Resources.Disclaimer.Width, _
                                   My.Resources.Disclaimer.Height)
            Dim discg As Graphics = Graphics.FromImage(disc)
            discg.DrawImage(My.Resources.Disclaimer, My.Resources.Disclaimer.GetBounds(GraphicsUnit.Pixel))
            discg.Dispose()
            m_Disclaimer = disc
            ' Anchors the disclaimer's bottom-right corner to the client area's bottom-right
            ' corner.
            m_DisclaimerRect = New Rectangle(Me.ClientRectangle.Width - m_Disclaimer.Width, _
                                             Me.ClientRectangle.Height - m_Disclaimer.Height, _
                                             m_Disclaimer.Width, _
                                             m_Disclaimer.Height)
        End If
    End Sub

    Private Sub ctlGridBanner_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        RunAnimation(False)
    End Sub

    Private Sub ctlGridBanner_Paint(ByVal sender As Object, _
                                    ByVal e As System.Windows.Forms.PaintEventArgs) _
                                    Handles Me.Paint

        PrepareBackground()

        If m_Background Is Nothing Then Exit Sub

        With e.Graphics
            Try
                .Clear(Me.BackColor)

                Select Case m_AnimationType
                    Case ANIMATION_TYPE.Circle
                        Dim eRect As New RectangleF(Center.X - m_AnimValue, _
                                                   Center.Y - m_AnimValue, _
                                                   m_AnimValue * 2, _
                                                   m_AnimValue * 2)
                        ' At a radius of zero no clip is set, so that frame shows the whole image;
                        ' larger radii show only the part inside the growing circle, outlined in
                        ' white.
                        If m_AnimValue <> 0 Then
                            Dim clip As New Drawing2D.GraphicsPath
                            clip.AddEllipse(eRect)
                            .SetClip(clip)
                            clip.Dispose()
                        End If
                        .DrawImage(m_Background, New PointF(0, 0))
                        .ResetClip()
                        .SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                        Using circlePen As New Pen(Color.White, 3)
                            .DrawEllipse(circlePen, eRect)
                        End Using

                    Case ANIMATION_TYPE.FadeIn
                        .DrawImage(m_Background, New PointF(0, 0))
                        ' Overlay alpha is 255 minus the value, so the near-black layer goes from
                        ' opaque to clear as the worker raises the value from 0 to 255.
                        Dim fade As New SolidBrush(Color.FromArgb(255 - CInt(m_AnimValue), 0, 0, 10))
                        .FillRectangle(fade, ClientRectangle)
                        fade.Dispose()

                    Case ANIMATION_TYPE.Rotate
                        Dim OrigTransform As Drawing2D.Matrix = .Transform
                        .SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                        ' Rotating by the value minus 90 about the left edge at mid-height starts
                        ' the image a quarter turn away and brings it upright when the value
                        ' reaches 90.
                        OrigTransform.RotateAt(m_AnimValue - 90, New Point(0, Center.Y))
                        .Transform = OrigTransform
                        .DrawImage(m_Background, New PointF(0, 0))
                        .ResetTransform()

                    Case ANIMATION_TYPE.Horizontal
                        ' The image starts one client width to the left and slides in until its
                        ' left edge reaches zero; Vertical does the same from above.
                        .DrawImage(m_Background, New PointF(m_AnimValue - ClientRectangle.Width, 0))

                    Case ANIMATION_TYPE.Vertical
                        .DrawImage(m_Background, New PointF(0, m_AnimValue - ClientRectangle.Height))

                    Case ANIMATION_TYPE.Disclaimer
                        Dim disclaimerOverlay As New SolidBrush(Color.FromArgb(CInt(m_AnimValue), 0, 0, 0))
                        .DrawImage(m_Background, New PointF(0, 0))
                        .DrawImage(m_Disclaimer, m_DisclaimerRect)
                        ' The black overlay covers the disclaimer only, with alpha equal to the
                        ' value, so the disclaimer emerges as the worker lowers it from 255 to 0.
                        .FillRectangle(disclaimerOverlay, m_DisclaimerRect)
                        disclaimerOverlay.Dispose()

                    Case Else
                        ' Reached with type None after an animation ends, giving the resting frame
                        ' of background plus disclaimer.
                        .DrawImage(m_Background, New PointF(0, 0))
                        .DrawImage(m_Disclaimer, m_DisclaimerRect)

                End Select
            Catch
                Try
                    ' Any drawing failure falls back to the resting frame; if that also throws,
                    ' the paint is abandoned silently.
                    .DrawImage(m_Background, New PointF(0, 0))
                    .DrawImage(m_Disclaimer, m_DisclaimerRect)
                Catch ex As Exception
                    ' Unable to draw, i.e. something is probably resized in an ugly manner
                End Try
            End Try
        End With
    End Sub

    Private Sub ctlGridBanner_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Get rid of the disclaimer / background image to re-center them
        If m_Background IsNot Nothing Then m_Background.Dispose()
        If m_Disclaimer IsNot Nothing Then m_Disclaimer.Dispose()
        m_Background = Nothing
        m_Disclaimer = Nothing
        ' Invalidate forces the paint that rebuilds both images through PrepareBackground at the
        ' new size.
        Me.Invalidate()
    End Sub

    Private Sub m_BackgroundAnim_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles m_BackgroundAnim.DoWork
        ' Each step reports progress, sleeps 50 ms, then advances the value for the current type
        ' until that type's end condition; m_AnimationType is read afresh on every step.
        Do While Not m_BackgroundAnim.CancellationPending
            m_BackgroundAnim.ReportProgress(0)
            Threading.Thread.Sleep(50)

            Select Case m_AnimationType
                Case ANIMATION_TYPE.Circle
                    ' Growth speeds up with the radius: 0, 4, 8.2, 12.61 and so on, stopping once
                    ' it exceeds the client width divided by 1.75, which is 200 pixels on a
                    ' 350-pixel-wide control.
                    m_AnimValue = m_AnimValue + 4 + (m_AnimValue * 0.05)
                    If m_AnimValue > (ClientRectangle.Width / 1.75) Then Exit Do

                Case ANIMATION_TYPE.FadeIn
                    ' Steps of 8 pass 255 after 32 steps, about 1.6 seconds, and the final value
                    ' is clamped to 255.
                    m_AnimValue += 8
                    If m_AnimValue >= 255 Then
                        m_AnimValue = 255
                        Exit Do
                    End If

                Case ANIMATION_TYPE.Rotate
                    ' Each step covers 30 percent of the remaining distance to 90, so the turn
                    ' slows down: 0, 27, 45.9, 59.13 and so on.
                    Dim increment As Single = (90 - m_AnimValue) * 0.3
                    ' Prevent infinite loop
                    If increment < 1 Then increment = 1
                    m_AnimValue += increment
                    If m_AnimValue >= 90 Then
                        m_AnimValue = 90
                        Exit Do
                    End If

                Case ANIMATION_TYPE.Horizontal
                    ' The same easing toward the client width: on a 400-pixel-wide control the
                    ' offset goes 0, 120, 204 and so on, with the minimum step of 1 finishing the
                    ' tail.
                    Dim increment As Single = (ClientRectangle.Width - m_AnimValue) * 0.3
                    ' Prevent infinite loop
                    If increment < 1 Then increment = 1
                    m_AnimValue += increment
                    If m_AnimValue >= ClientRectangle.Width Then Exit Do

                Case ANIMATION_TYPE.Vertical
                    Dim increment As Single = (ClientRectangle.Height - m_AnimValue) * 0.3
                    ' Prevent infinite loop
                    If increment < 1 Then increment = 1
                    m_AnimValue += increment
                    If m_AnimValue >= ClientRectangle.Height Then Exit Do

                Case Else
                    ' None and Disclaimer end the intro phase at once and go straight to the
                    ' disclaimer fade.
                    Exit Do

            End Select
        Loop

        ' Show the disclaimer
        m_AnimValue = 255
        m_AnimationType = ANIMATION_TYPE.Disclaimer
        ' The value falls by 15 per step from 255, reaching 0 after 17 steps; cancellation also
        ' stops the loop.
        Do While Not m_BackgroundAnim.CancellationPending And m_AnimValue > 0
            m_BackgroundAnim.ReportProgress(0)
            Threading.Thread.Sleep(50)
            If m_AnimValue - 15 > 0 Then
                m_AnimValue -= 15
            Else
                m_AnimValue = 0
            End If
        Loop

        m_AnimValue = 0
        m_AnimationType = ANIMATION_TYPE.None
        m_BackgroundAnim.ReportProgress(0)
        ' Raised on the worker thread, so handlers run off the UI thread.
        RaiseEvent AnimationFinished()

        ' Garbage collect to try to remove some of the unused images for animation
        GC.Collect()

    End Sub

    Private Sub m_BackgroundAnim_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles m_BackgroundAnim.ProgressChanged
        ' Raised on the UI thread, which owns the window handle that Invalidate uses.
        Me.Invalidate()
    End Sub

    Private Sub timerAnimation_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerAnimation.Tick
        ' Passing False makes each tick start a new animation only when the worker is idle.
        RunAnimation(False)
    End Sub

    Public Property Image() As Image
        Get
            If m_InitialImage IsNot Nothing Then
                Return m_InitialImage
            Else
                Return m_Background
            End If
        End Get
        Set(ByVal value As Image)
            m_InitialImage = value
            ' Only the scaled copy is disposed; the image passed in is kept as the source for the
            ' next rebuild.
            If m_Background IsNot Nothing Then m_Background.Dispose()
            m_Background = Nothing
            Me.Invalidate()
        End Set
    End Property
End Class
