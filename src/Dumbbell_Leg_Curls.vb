' Shows an animated exercise demonstration on a form through an AnimateCtl and lets menu items and
' picture boxes drive it. The constructor loads the first GIF from the application directory, and
' the Load handler starts playback. Menu items stop, slow, restart, or swap the GIF between two
' views. The viewcounter field records which view is loaded, so restart and swap pick the matching
' frame-width value. The remaining handlers bring one page of an instruction panel to the front.
Imports System.IO
Imports System.Reflection

Public Class Dumbbell_Leg_Curls

    Private delay2 As Integer = 400
    Private animCtl As AnimateCtl
    Private fw1 As Integer = 235
    Private fw2 As Integer = 235
    Private viewcounter As Integer = 0
    Private formDisplayCounter As Integer = 0
    ''' <summary>
    ''' Directory holding the first module of the running assembly; both GIF paths are built from
    ''' it, so the files must sit beside the executable.
    ''' </summary>
    Private strAppDir As String = Path.GetDirectoryName( _
        Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' create the Animation user control
        animCtl = New AnimateCtl
        ' The bitmap is set here, before Load runs, so the Load handler's StartAnimation already
        ' has frames to play.
        animCtl.Bitmap = New System.Drawing.Bitmap(strAppDir & "/dumbbell_legcurls_on_new_sb.gif")
        Me.Controls.Add(animCtl)

    End Sub 'New

    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
        animCtl.StopAnimation()

    End Sub 'menuItem3_Click

    Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        animCtl.slowAnimation()

    End Sub 'menuItem4_Click

    ''' <summary>
    ''' Restarts the currently loaded view; viewcounter 0 means the first GIF, so fw1 is passed,
    ''' otherwise fw2.
    ''' </summary>
    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem1a.Click
        ' start animation
        If (viewcounter = 0) Then
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(Me.fw1, 400, 30)
        Else
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(Me.fw2, 400, 30)
        End If
    End Sub 'menuItem1_Click

    ''' <summary>
    ''' Toggles views: with viewcounter 0 it loads the second GIF, plays it with fw2 and sets the
    ''' counter to 1; the next click reloads the first GIF with fw1 and resets the counter to 0.
    ''' </summary>
    Public Sub menuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem5a.Click
        If (viewcounter = 0) Then
            animCtl.Bitmap = New System.Drawing.Bitmap(strAppDir & "/dumbbell_legcurls_on_new2_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(Me.fw2, 400, 30)
            viewcounter += 1
        Else
            animCtl.Bitmap = New System.Drawing.Bitmap(strAppDir & "/dumbbell_legcurls_on_new_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 400, 30)
            viewcounter = 0
        End If
    End Sub 'menuItem5_Click

    Private Sub menuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem10a.Click
        Panel_purpose_p1.BringToFront()

    End Sub

    Private Sub menuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem7a.Click
        equipmnent_variations.BringToFront()

    End Sub

    Private Sub menuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem8a.Click
        start_position_p1.BringToFront()

    End Sub

    Private Sub menuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem9a.Click
        performance_p1.BringToFront()

    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim dood As Integer
        dood = 1

    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Hiding instead of closing keeps this form instance and its animation control alive, so
        ' it can be shown again.
        Me.Hide()
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' start animation
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 400, 30)
    End Sub

    Private Sub Form_demo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' start animation
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 400, 30)
    End Sub
    ''' <summary>
    ''' Clicking PictureBox5 or PictureBox6 switches between the two performance panel pages; 3 and
    ''' 7, and 8 and 9, do the same for start position and purpose.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        performance_p2.BringToFront()
    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        performance_p1.BringToFront()
    End Sub
    Private Sub PictureBox3_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        start_position_p2.BringToFront()
    End Sub
    Private Sub PictureBox7_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        start_position_p1.BringToFront()
    End Sub
    Private Sub PictureBox8_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        Panel_purpose_p1.BringToFront()
    End Sub
    Private Sub PictureBox9_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        Panel_purpose_p2.BringToFront()
    End Sub

End Class
