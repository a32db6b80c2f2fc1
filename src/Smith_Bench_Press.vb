' Shows an animated exercise demo on a form. A custom animation control plays one of two GIF
' images. The constructor creates the control with the first image, and the Load handler places it
' and starts it. Menu items then stop, slow, restart or switch the image, with viewcounter
' recording which image is loaded. Other menu items and picture boxes page through stacked text
' panels by bringing one to the front.
Imports System.Data.SqlServerCe

Public Class Smith_Bench_Press

    Dim delay2 As Integer = 300
    Dim fw1 As Integer = 235
    Dim fw2 As Integer = 235
    ''' <summary>
    ''' 0 means smith_bench_on_sb.gif is loaded and 1 means smith_bench_on2_sb.gif is loaded;
    ''' menuItem5 flips it and menuItem1 reads it to pick the matching width argument.
    ''' </summary>
    Private viewcounter As Integer = 0
    Private formDisplayCounter As Integer = 0
    ' Workaround to enable the designer to open in VS 2005. (The current
    ' module doesn't return the built path at Design Time).
    Dim strAppDir As String = System.IO.Path.GetDirectoryName( _
        System.Reflection.Assembly.GetExecutingAssembly().GetModules()(0).FullyQualifiedName())

    ''' <summary>
    ''' InitializeComponent runs first so the designer's controls exist before animCtl is added;
    ''' animCtl starts with the first image, which matches viewcounter's initial 0.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        '
        ' Required for Windows Form Designer support
        '
        InitializeComponent()

        ' Instantiate the AnimateCtl control and set its Bitmap
        ' property to the name of the static image of my movie.
        animCtl = New AnimateCtl()
        ' The path joins strAppDir and the file name with "/", so the GIF must sit beside the
        ' executable or building the Bitmap fails and the form cannot be created.
        animCtl.Bitmap = New Bitmap(strAppDir + "/smith_bench_on_sb.gif")

        ' Add the control to the form's controls collection.
        Me.Controls.Add(animCtl)
    End Sub 'New

    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
        animCtl.StopAnimation()
    End Sub

    Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        'increase the delay.
        animCtl.slowAnimation()
    End Sub

    ''' <summary>
    ''' Restarts with whichever image is loaded; fw1 and fw2 are both 235, so both branches behave
    ''' the same unless one value changes.
    ''' </summary>
    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem1a.Click
        If viewcounter = 0 Then
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 300, 30)
        Else
            animCtl.Location = New Point(5, 15) 'changes location for this file 
            animCtl.StartAnimation(fw2, 300, 30)
        End If
    End Sub

    ''' <summary>
    ''' Starting from 0, a click loads the second image, starts it with fw2 and sets the counter to
    ''' 1; the next click reloads the first image with fw1 and resets it to 0. The Bitmap is
    ''' replaced before StartAnimation so the new frames play.
    ''' </summary>
    Public Sub menuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem5a.Click
        If viewcounter = 0 Then
            animCtl.Bitmap = New Bitmap(strAppDir + "/smith_bench_on2_sb.gif")
            animCtl.Location = New Point(5, 15) 'changes location for this file 
            animCtl.StartAnimation(fw2, 300, 30)
            viewcounter = viewcounter + 1
        Else
            animCtl.Bitmap = New Bitmap(strAppDir + "/smith_bench_on_sb.gif")
            animCtl.Location = New Point(5, 15) 'changes location for this file 
            animCtl.StartAnimation(fw1, 300, 30)
            viewcounter = 0
        End If

    End Sub

    ''' <summary>
    ''' The pages are stacked panels, and BringToFront shows one by raising it above its siblings
    ''' rather than hiding the others.
    ''' </summary>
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
        Dim i As Integer = 1
    End Sub

    ''' <summary>
    ''' Hide keeps this form instance and its animation control alive so the form can be shown
    ''' again.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Me.Hide()
    End Sub

    ' Start the animation.
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        animCtl.Location = New Point(5, 15) 'changes location for this file 
        animCtl.StartAnimation(fw1, 300, 30)
    End Sub 'Button1_Click_1

    ''' <summary>
    ''' Plays the first image as soon as the form loads, the same call menuItem1 makes when
    ''' viewcounter is 0.
    ''' </summary>
    Private Sub Form_demo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 300, 30)
    End Sub

    ''' <summary>
    ''' PictureBox3 and PictureBox7 flip between the two start-position pages; 2 and 4 do the same
    ''' for purpose, and 5 and 6 for performance.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        start_position_p2.BringToFront()
    End Sub

    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        start_position_p1.BringToFront()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Panel_purpose_p2.BringToFront()
    End Sub

    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        Panel_purpose_p1.BringToFront()
    End Sub

    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        performance_p2.BringToFront()
    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        performance_p1.BringToFront()
    End Sub

End Class
