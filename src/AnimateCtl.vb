''' <summary>
''' The exercise demonstrations' animation control. It plays a picture strip whose frames stand
''' side by side (FrameLayouts.Horisontal), one frame at a time, on a Windows Forms timer.
''' </summary>
Public Class AnimateCtl
    Inherits Control

    Private WithEvents frameTimer As New Timer
    Private stripBitmap As Bitmap
    Private frameWidth As Integer
    Private frameCount As Integer = 1
    Private frameIndex As Integer
    Private framesLeft As Integer
    Private frameDelay As Integer

    ''' <summary>
    ''' The picture strip, its frames side by side. Setting it shows the first frame.
    ''' </summary>
    Public Property Bitmap() As Bitmap
        Get
            Return stripBitmap
        End Get
        Set(ByVal value As Bitmap)
            stripBitmap = value
            frameIndex = 0
            If frameWidth = 0 AndAlso value IsNot Nothing Then frameWidth = value.Width
            If value IsNot Nothing Then Me.Size = New Size(frameWidth, value.Height)
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' The frame now shown, counted from 0 at the strip's left edge.
    ''' </summary>
    Friend ReadOnly Property CurrentFrame() As Integer
        Get
            Return frameIndex
        End Get
    End Property

    ''' <summary>
    ''' Plays the strip from its first frame: frames frameWidth pixels wide, one every delay
    ''' milliseconds, the whole strip loopCount times. The control is one frame in size.
    ''' Called again, it restarts.
    ''' </summary>
    Public Sub StartAnimation(ByVal frameWidth As Integer, ByVal delay As Integer, ByVal loopCount As Integer)
        frameTimer.Enabled = False
        Me.frameWidth = frameWidth
        frameCount = 1
        frameIndex = 0
        If stripBitmap IsNot Nothing Then
            frameCount = Math.Max(1, stripBitmap.Width \ frameWidth)
            Me.Size = New Size(frameWidth, stripBitmap.Height)
        End If
        framesLeft = frameCount * loopCount - 1
        frameDelay = delay
        frameTimer.Interval = delay
        frameTimer.Enabled = framesLeft > 0
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Stops on the current frame.
    ''' </summary>
    Public Sub StopAnimation()
        frameTimer.Enabled = False
    End Sub

    ''' <summary>
    ''' Goes on playing at a slower pace: each call adds the starting delay once more.
    ''' </summary>
    Public Sub slowAnimation()
        frameTimer.Interval += frameDelay
        frameTimer.Enabled = framesLeft > 0
    End Sub

    Private Sub frameTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles frameTimer.Tick
        frameIndex = (frameIndex + 1) Mod frameCount
        framesLeft -= 1
        If framesLeft <= 0 Then frameTimer.Enabled = False
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        If stripBitmap IsNot Nothing AndAlso frameWidth > 0 Then
            e.Graphics.DrawImage(stripBitmap, New Rectangle(0, 0, frameWidth, stripBitmap.Height), _
                New Rectangle(frameIndex * frameWidth, 0, frameWidth, stripBitmap.Height), GraphicsUnit.Pixel)
        End If
        MyBase.OnPaint(e)
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then frameTimer.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
