' A Windows Forms screen plays an animated GIF through an AnimateCtl placed on the form, and uses
' menu items and picture boxes to choose which information panel is visible by bringing it to the
' front. The constructor loads the first GIF, and Load starts playing it. Menu items stop, slow or
' restart the animation, or switch between two GIFs. viewcounter records which GIF is loaded, so a
' restart passes the fw value that goes with it. Clicking PictureBox1 hides the form rather than
' closing it.
Option Strict On
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Reflection


Public Class Dumbbell_Stiff_Legged_Deadlifts

    Inherits System.Windows.Forms.Form
    Private mainMenu1 As System.Windows.Forms.MainMenu
    Private animCtl As AnimateCtl
    Private delay2 As Integer = 400
    Private fw1 As Integer = 235
    Private fw2 As Integer = 235
    ''' <summary>
    ''' 0 while the first GIF is loaded and 1 after menuItem5 has switched to the second; menuItem5
    ''' sets it back to 0 on the next click.
    ''' </summary>
    Private viewcounter As Integer = 0
    Private formDisplayCounter As Integer = 0
    ''' <summary>
    ''' The directory of the executing assembly's first module; each GIF path is built by appending
    ''' "/" and a file name to it.
    ''' </summary>
    Private strAppDir As String = System.IO.Path.GetDirectoryName([Assembly].GetExecutingAssembly.GetModules()(0).FullyQualifiedName)

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Me.animCtl = New AnimateCtl()
        ' The Bitmap must be set here because Load calls StartAnimation next; the file is read
        ' from the application directory when the form is constructed.
        Me.animCtl.Bitmap = New System.Drawing.Bitmap(strAppDir & "/dumbbell_deadlifts_on_new_sb.gif")
        Controls.Add(Me.animCtl)
    End Sub

    Private Sub menuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
        Me.animCtl.StopAnimation()
    End Sub 'menuItem3_Click

    Private Sub menuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        Me.animCtl.slowAnimation()
    End Sub 'menuItem4_Click

    ''' <summary>
    ''' Restarts the GIF that is already loaded without reading it again, choosing fw1 or fw2 from
    ''' viewcounter.
    ''' </summary>
    Private Sub menuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem1a.Click
        If viewcounter = 0 Then
            Me.animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 400, 30)
        Else
            Me.animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 400, 30)
        End If
    End Sub 'menuItem1_Click

    ''' <summary>
    ''' Alternates the two GIFs: in state 0 it loads the second GIF, starts it with fw2 and sets
    ''' viewcounter to 1; otherwise it loads the first GIF, starts it with fw1 and sets viewcounter
    ''' to 0. Each click reads a new Bitmap from disk.
    ''' </summary>
    Public Sub menuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem5a.Click
        If viewcounter = 0 Then
            Me.animCtl.Bitmap = New System.Drawing.Bitmap(strAppDir & "/dumbbell_deadlifts_on_new2_sb.gif")
            Me.animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 400, 30)
            viewcounter = viewcounter + 1
        Else
            Me.animCtl.Bitmap = New System.Drawing.Bitmap(strAppDir & "/dumbbell_deadlifts_on_new_sb.gif")
            Me.animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 400, 30)
            viewcounter = 0
        End If
    End Sub 'menuItem5_Click

    ''' <summary>
    ''' A panel is shown by raising it in the z-order, so every panel stays on the form, covered by
    ''' whichever one was raised last.
    ''' </summary>
    Private Sub menuItem10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem10a.Click
        Me.Panel_purpose_p1.BringToFront()
    End Sub 'menuItem10_Click

    Private Sub menuItem7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem7a.Click
        Me.equipmnent_variations.BringToFront()
    End Sub 'menuItem7_Click

    Private Sub menuItem8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem8a.Click
        Me.start_position_p1.BringToFront()
    End Sub 'menuItem8_Click

    Private Sub menuItem9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem9a.Click
        Me.performance_p1.BringToFront()
    End Sub 'menuItem9_Click


    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim x As Integer = 1
    End Sub

    ''' <summary>
    ''' Hide keeps this form instance and its animation control, so the form can be shown again.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Me.Hide() 'Me is a form object
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 400, 30)
    End Sub

    ''' <summary>
    ''' Playback starts at the same location, (5, 15), that every other start call uses.
    ''' </summary>
    Private Sub Form_demo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 400, 30)
    End Sub

    ''' <summary>
    ''' These picture boxes work as page links between the numbered panels of the start-position and
    ''' performance sections.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        Me.performance_p2.BringToFront()
    End Sub


    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        Me.performance_p1.BringToFront()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Me.start_position_p2.BringToFront()
    End Sub

    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        Me.start_position_p1.BringToFront()
    End Sub

    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        Me.performance_p3.BringToFront()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Me.performance_p2.BringToFront()
    End Sub
End Class
