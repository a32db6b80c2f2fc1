Option Strict On
Option Explicit On 

Imports System.IO

Public Class Barbell_Extensions

    Dim delay2 As Integer = 400
    ''' <summary>
    ''' Folder holding the first module of the running assembly; each GIF path appends "/name.gif"
    ''' to it, so the images must sit beside the program file.
    ''' </summary>
    Dim strAppDir As String = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().GetModules()(0).FullyQualifiedName)

    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
        animCtl = New AnimateCtl
        ' The first image is loaded here, but nothing plays until the Load handler calls
        ' StartAnimation.
        Me.animCtl.Bitmap = New Bitmap(strAppDir + "/barbell_extension_on_new_sb.gif")
        Me.Controls.Add(animCtl)
    End Sub 'New


    ''' <summary>
    ''' fw1 and fw2 are the first argument to StartAnimation for the first and second image; both
    ''' are 235, so the two views call it with identical values.
    ''' </summary>
    Private fw1 As Integer = 235
    Private fw2 As Integer = 235
    ''' <summary>
    ''' 0 while the first GIF is loaded and 1 while the second is; menuItem5 toggles it and
    ''' menuItem1 reads it.
    ''' </summary>
    Private viewcounter As Integer = 0

    Private formDisplayCounter As Integer = 0

    Private Sub menuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
        animCtl.StopAnimation()

    End Sub

    Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        animCtl.slowAnimation()
    End Sub

    Private Sub menuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem1a.Click
        ' Replays whichever image is loaded without swapping it, choosing the value that belongs
        ' to the current view.
        If (viewcounter = 0) Then
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 400, 30)
        Else
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 400, 30)
        End If
    End Sub

    Public Sub menuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem5a.Click
        ' Swaps between the two images: from 0 it loads the second GIF and sets 1, from 1 it
        ' reloads the first and resets to 0, so three clicks show second, first, second.
        If (viewcounter = 0) Then
            animCtl.Bitmap = New Bitmap(strAppDir + "/barbell_extension_on_new2_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 400, 30)
            viewcounter = viewcounter + 1
        Else
            animCtl.Bitmap = New Bitmap(strAppDir + "/barbell_extension_on_new_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 400, 30)
            viewcounter = 0
        End If
    End Sub

    Private Sub menuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem10a.Click
        ' Pages are switched by z-order: BringToFront puts this panel above its siblings in the
        ' same parent.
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

        Dim g As Integer = 1

    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Hide keeps the form instance and its animation control alive, so it can be shown again
        ' without rebuilding.
        Me.Hide()
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 400, 30)


    End Sub

    Private Sub Form_demo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Location is set before each StartAnimation call, here and in the menu handlers.
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 400, 30)
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        ' PictureBox3 moves to the second start-position page and PictureBox7 returns to the
        ' first.
        start_position_p2.BringToFront()
    End Sub

    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        start_position_p1.BringToFront()
    End Sub

  
End Class
