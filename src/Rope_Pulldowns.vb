' Shows an animated exercise demonstration in a form and switches between two recorded views of
' the exercise and several text panels. The constructor creates the animation control and loads
' the first GIF. The Load handler then starts playback. Menu handlers pause, slow, restart or swap
' the film. viewcounter records which GIF is loaded, so each restart passes the width that belongs
' to that GIF. The remaining handlers bring overlapping panels to the front.
Imports System.Drawing.Drawing2D

Partial Public Class Rope_Pulldowns
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created and added to Controls in the constructor; every handler below assumes it already
    ''' exists.
    ''' </summary>
    Private animCtl As AnimateCtl
    Private delay2 As Integer = 300
    ''' <summary>
    ''' fw1 goes with the first GIF and fw2 with the second; both are 235, so either view currently
    ''' starts with the same first argument.
    ''' </summary>
    Private fw1 As Integer = 235, fw2 As Integer = 235
    ''' <summary>
    ''' 0 means the first GIF is loaded and 1 means the second; only menuItem5_Click changes it.
    ''' </summary>
    Private viewcounter As Integer = 0
    Private formDisplayCounter As Integer = 0
    ''' <summary>
    ''' Folder of the running assembly's first module, so the GIF files are found beside the program
    ''' whatever the working directory is.
    ''' </summary>
    Private strAppDir As String = _
System.IO.Path.GetDirectoryName( _
System.Reflection.Assembly.GetExecutingAssembly().GetModules()(0).FullyQualifiedName)

    Public Sub New()
        Me.InitializeComponent()
        animCtl = New AnimateCtl()
        ' New Bitmap throws if the file is missing, which makes the form's construction fail.
        animCtl.Bitmap = New Bitmap(strAppDir & "/rope_pulldowns_sb.gif")
        Me.Controls.Add(animCtl)
    End Sub

    ' Called when 'Pause' is chosen from the menu
    Private Sub menuItem3_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuItem3a.Click
        animCtl.StopAnimation()
    End Sub

    ' Called when 'Slower' is chosen from the menu
    Private Sub menuItem4_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuItem4a.Click
        animCtl.slowAnimation()
    End Sub

    ' Called when 'Play' is chosen from the menu
    Private Sub menuItem1_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles menuItem1a.Click

        ' Make sure the AnimateCtl is visible by moving it
        ' in case the user moved it off-screen!
        If (viewcounter = 0) Then
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 300, 30)
        Else
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 300, 30)
        End If
    End Sub
    'change film to the second view of the exercise 
    'it depends on the counter displayed
    Public Sub menuItem5_Click(ByVal sender As System.Object, _
     ByVal e As System.EventArgs) Handles menuItem5a.Click
        ' Toggle trace: from 0, a click loads the second GIF, starts it with fw2 and sets the
        ' counter to 1; the next click reloads the first GIF with fw1 and resets it to 0.
        If (viewcounter = 0) Then
            animCtl.Bitmap = New Bitmap(strAppDir & "/rope_pulldowns2_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 300, 30)
            viewcounter = viewcounter + 1
        Else
            animCtl.Bitmap = New Bitmap(strAppDir & "/rope_pulldowns_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 300, 30)
            viewcounter = 0
        End If
    End Sub
    Private Sub menuItem10_Click(ByVal sender As System.Object, _
  ByVal e As System.EventArgs) Handles menuItem10a.Click   'Purpose
        ' The panels overlap, so bringing one to the front of the z-order is what displays it.
        Panel_purpose_p1.BringToFront()
    End Sub
    Private Sub menuItem7_Click(ByVal sender As System.Object, _
  ByVal e As System.EventArgs) Handles menuItem7a.Click 'Equipment variations
        equipmnent_variations.BringToFront()
    End Sub

    Private Sub menuItem8_Click(ByVal sender As System.Object, _
   ByVal e As System.EventArgs) Handles menuItem8a.Click  ' Starting position p1
        start_position_p1.BringToFront()
    End Sub

    Private Sub menuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem9a.Click ' Performance p1
        performance_p1.BringToFront()
    End Sub
    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim g As Integer = 1
    End Sub


    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Hide keeps the form instance and its animation control, so the form can be shown again
        ' without rebuilding it.
        Me.Hide()
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 300, 30)


    End Sub

    Private Sub Form_demo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Starts the first view at once; this relies on the constructor having loaded the first
        ' GIF while viewcounter is still 0.
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 300, 30)
    End Sub

    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click 'performance p1
        ' PictureBox5 and PictureBox6 flip between the two performance pages, and PictureBox3 and
        ' PictureBox7 do the same for the starting-position pages.
        performance_p2.BringToFront()
    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click 'performance p2
        performance_p1.BringToFront()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click ' Start position p1
        start_position_p2.BringToFront()
    End Sub

    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        start_position_p1.BringToFront()
    End Sub
End Class
