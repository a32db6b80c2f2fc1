' Shows an animated exercise demonstration on a form and lets the user control it and read
' instruction panels. The constructor loads the first GIF into an AnimateCtl, and the Load handler
' starts it. Menu handlers stop, slow or restart the animation, or swap between two GIFs. The
' shared field viewcounter records which GIF is loaded, so restarts use the matching fw value.
' Other menu items and picture boxes raise one of several overlapping panels to the top.
Imports System
Imports System.Reflection
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Data.SqlServerCe


Public Class One_leg_Dumbbell_Calf_Raises
    Private animCtl As AnimateCtl

    Dim delay2 As Integer = 300 'Default value for delay between frames
    Dim fw1 As Integer = 235
    Dim fw2 As Integer = 235
    ''' <summary>
    ''' Holds 0 while the first GIF is loaded and 1 after menuItem5 switches to the second;
    ''' menuItem1 and menuItem5 both read it.
    ''' </summary>
    Dim viewcounter As Integer = 0
    Dim formDisplayCounter As Integer = 0

    ''' <summary>
    ''' Directory of the executing assembly's first module; the GIF paths are built from it, so
    ''' images are looked up beside the program rather than in the current directory.
    ''' </summary>
    Dim strAppDir As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().GetModules()(0).FullyQualifiedName)


    Public Sub New()
        InitializeComponent()

        animCtl = New AnimateCtl()
        ' Loads the first view here so the control already has a bitmap when Form_demo_Load starts
        ' the animation.
        animCtl.Bitmap = New Bitmap(strAppDir & "/one_leg_d_calfraise_on_sb.gif")
        Me.Controls.Add(animCtl)

    End Sub 'New

    Private Sub menuItem3_Click(sender As Object, e As EventArgs) Handles menuItem3a.Click
        animCtl.StopAnimation()
    End Sub 'menuItem3_Click

    Private Sub menuItem4_Click(sender As Object, e As EventArgs) Handles menuItem4a.Click
        animCtl.slowAnimation()
    End Sub 'menuItem4_Click

    Private Sub menuItem1_Click(sender As Object, e As EventArgs) Handles menuItem1a.Click
        ' Restarts whichever view is loaded without reloading it, pairing fw1 with the first GIF
        ' and fw2 with the second.
        If viewcounter = 0 Then
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 300, 30)

        Else

            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 300, 30)

        End If

    End Sub
    Public Sub menuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem5a.Click

        ' Toggles the view: from 0 it loads the second GIF with fw2 and sets 1, and from 1 it
        ' reloads the first with fw1 and resets to 0, so clicks alternate.
        If viewcounter = 0 Then
            animCtl.Bitmap = New Bitmap(strAppDir & "/one_leg_d_calfraise_on2_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 300, 30)
            viewcounter += 1

        Else

            animCtl.Bitmap = New Bitmap(strAppDir & "/one_leg_d_calfraise_on_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 300, 30)
            viewcounter = 0

        End If

    End Sub

    Private Sub menuItem10_Click(sender As Object, e As EventArgs) Handles menuItem10a.Click
        ' The panels overlap, so raising one to the front is what makes it visible.
        Panel_purpose_p1.BringToFront()
    End Sub 'menuItem10_Click

    Private Sub menuItem7_Click(sender As Object, e As EventArgs) Handles menuItem7a.Click
        equipmnent_variations.BringToFront()
    End Sub 'menuItem7_Click

    Private Sub menuItem8_Click(sender As Object, e As EventArgs) Handles menuItem8a.Click
        start_position_p1.BringToFront()
    End Sub 'menuItem8_Click

    Private Sub menuItem9_Click(sender As Object, e As EventArgs) Handles menuItem9a.Click
        performance_p1.BringToFront()
    End Sub 'menuItem9_Click

    Private Sub MenuItem11_Click(sender As Object, e As EventArgs)
        Dim i As Integer = 1
    End Sub 'MenuItem11_Click

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Hides rather than closes the form, so this instance and its fields remain.
        Me.Hide()
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 300, 30)
    End Sub

    Private Sub Form_demo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Uses fw1 because viewcounter starts at 0 and the constructor loaded the first GIF.
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 300, 30)
    End Sub

    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        ' The p2 and p1 panels act as two pages, with picture boxes paging forward and back.
        performance_p2.BringToFront()
    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        performance_p1.BringToFront()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        start_position_p2.BringToFront()
    End Sub

    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        start_position_p1.BringToFront()
    End Sub
End Class 'One_leg_Dumbbell_Calf_Raises
