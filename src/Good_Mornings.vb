' Shows a form whose animation control plays a GIF strip loaded from the application's folder,
' with menu items to start, slow, stop or swap the strip and to raise one of several overlapping
' content panels. The constructor creates the control and loads the first image, and the Load
' handler then positions and starts it, so the control must exist before Load fires. The
' viewcounter field is shared by the swap handler and the start handler to track which of the two
' images is loaded.
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.IO

 

Public Class Good_Mornings
    Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Created in the constructor after InitializeComponent, so every handler below can assume
        ''' it is not Nothing.
        ''' </summary>
        Dim animCtl As AnimateCtl

        Dim delay2 As Integer = 300
        ''' <summary>
        ''' fw1 and fw2 both hold 235, so every StartAnimation call here passes the same first
        ''' argument whichever image is loaded.
        ''' </summary>
        Dim fw1 As Integer = 235
        Dim fw2 As Integer = 235
        Dim viewcounter As Integer = 0
        Dim formDisplayCounter As Integer = 0

        ''' <summary>
        ''' Folder of the running assembly's first module; image paths are built by appending a
        ''' forward slash and a file name.
        ''' </summary>
        Dim strAppDir As String = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)


    Public Sub New()
            MyBase.New()

            'This call is required by the Windows Form Designer
            InitializeComponent()

            'Add any initialization after the InitializeComponent() call

            animCtl = New AnimateCtl
            animCtl.Bitmap = New Bitmap(strAppDir + "/good_mornings_on_sb.gif")
            ' Adding it to Controls makes the form own and draw the control; it is positioned and
            ' started later, in the Load handler.
            Controls.Add(animCtl)

    End Sub


    Private Sub menuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
        animCtl.StopAnimation()
    End Sub

    Private Sub menuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        animCtl.slowAnimation()
    End Sub

    Private Sub menuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem1a.Click

        ' viewcounter is 0 while the first image is loaded and 1 after a swap, so the branch
        ' follows the current image.
        If (viewcounter = 0) Then
            '---start text animation---
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 400, 30)
        Else
            '---start text animation---
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 400, 30)
        End If
    End Sub

    Public Sub menuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem5a.Click

        ' From 0 it loads the on2 image and sets the counter to 1; from 1 it reloads the original
        ' image and resets the counter to 0, so two clicks return to the starting state.
        If (viewcounter = 0) Then
            animCtl.Bitmap = New Bitmap(strAppDir + "/good_mornings_on2_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 400, 30)
            viewcounter = viewcounter + 1
        Else

            animCtl.Bitmap = New Bitmap(strAppDir + "/good_mornings_on_sb.gif")

            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 400, 30)
            viewcounter = 0
        End If
    End Sub
    Private Sub menuItem10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem10a.Click
        ' The panels overlap in the same area, so bringing one to the front is how a page is
        ' selected.
        Panel_purpose_p1.BringToFront()

    End Sub
    Private Sub menuItem7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem7a.Click
        equipmnent_variations.BringToFront()

    End Sub
    Private Sub menuItem8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem8a.Click
        start_position_p1.BringToFront()

    End Sub
    Private Sub menuItem9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem9a.Click
        performance_p1.BringToFront()

    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim t = 1
    End Sub
    Private Sub PictureBox1_Clicked(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox1.Click
        ' Hide keeps the form instance alive, so showing it again keeps its state, including
        ' viewcounter.
        Hide()

    End Sub

    Private Sub Button1_Click_1(ByVal sender As Object, ByVal e As System.EventArgs)
        '---start text animation---
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 400, 30)
    End Sub

    Private Sub Form_demo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'set location of the animation control
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 400, 30)
    End Sub


    ''' <summary>
    ''' PictureBox5 and PictureBox6 flip between the two performance panels, as PictureBox3 and
    ''' PictureBox4 do for the start position panels below.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox5.Click
        performance_p2.BringToFront()
    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox6.Click
        performance_p1.BringToFront()
    End Sub
    Private Sub PictureBox3_Clicked(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox3.Click
        start_position_p2.BringToFront()
    End Sub
    Private Sub PictureBox4_Clicked(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox4.Click
        start_position_p1.BringToFront()
    End Sub
End Class
