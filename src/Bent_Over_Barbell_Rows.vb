' Plays an animated GIF of the exercise in an AnimateCtl and lets menu items and picture-box
' clicks bring stacked text panels to the front. The constructor loads the back-view GIF and adds
' the control, and the Load handler then starts playback. viewcounter records which of two GIFs is
' loaded, and every restart passes the frame width that belongs to that GIF (fw1 or fw2).
' Picture-box clicks page between the p1 and p2 panels of a topic.
Option Strict On
Option Explicit On 
Imports System
Imports System.Drawing
Imports System.Windows.Forms


Public Class Bent_Over_Barbell_Rows
    Inherits System.Windows.Forms.Form
    Private animCtl As AnimateCtl
    Dim delay2 As Integer = 400
    ''' <summary>
    ''' fw1 goes with the back-view GIF and fw2 with the other GIF; both are 235 here, so a toggle
    ''' does not change the width.
    ''' </summary>
    Dim fw1 As Integer = 235
    Dim fw2 As Integer = 235
    ''' <summary>
    ''' 0 means the back-view GIF is loaded; menuItem5a switches it between 0 and 1.
    ''' </summary>
    Dim viewcounter As Integer = 0
    Dim formDisplayCounter As Integer = 0
    ''' <summary>
    ''' Directory of the running assembly's first module, so the GIF files resolve beside the
    ''' executable whatever the working directory is.
    ''' </summary>
    Dim strAppDir As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)

    Public Sub New()

        InitializeComponent()

        animCtl = New AnimateCtl
        ' The bitmap must be assigned here, before Form_demo_Load calls StartAnimation.
        animCtl.Bitmap = New Bitmap(strAppDir + "/barbell_rowsB_on_sb.gif")
        Controls.Add(animCtl)
    End Sub

    Private Sub menuItem3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuItem3a.Click


        animCtl.StopAnimation()
    End Sub

    Private Sub menuItem4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuItem4a.Click

        animCtl.slowAnimation()
    End Sub
    Private Sub menuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuItem1a.Click
        ' Chooses the width that matches whichever GIF menuItem5a last loaded.
        If viewcounter = 0 Then
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 400, 30)
        Else
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 400, 30)
        End If

    End Sub

    Sub menuItem5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuItem5a.Click

        If viewcounter = 0 Then ' 1st case, showing back view, click -> show front view
            ' Replacing the bitmap and then calling StartAnimation restarts playback on the new
            ' GIF.
            animCtl.Bitmap = New Bitmap(strAppDir + "/barbell_rowsB_on2_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 400, 30)
            ' Now 1, so the next click takes the Else branch and sets it back to 0, giving 0, 1, 0
            ' on repeated clicks.
            viewcounter += 1
        Else ' 2nd case, showing front view, click -> show back  view

            animCtl.Bitmap = New Bitmap(strAppDir + "/barbell_rowsB_on_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 400, 30)
            viewcounter = 0

        End If
    End Sub
    Private Sub menuItem10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem10a.Click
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
        Dim start As Integer = 1

    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Hide keeps this form instance and its loaded bitmap, so it can be shown again without
        ' being rebuilt.
        Me.Hide()
    End Sub


    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 400, 30)
    End Sub

    Private Sub Form_demo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 400, 30)
    End Sub

    ''' <summary>
    ''' Together with PictureBox6, pages forward to performance_p2 and back to performance_p1.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        performance_p2.BringToFront()
    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        performance_p1.BringToFront()
    End Sub

    ''' <summary>
    ''' Together with PictureBox7, pages between start_position_p2 and start_position_p1.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        start_position_p2.BringToFront()
    End Sub

    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        start_position_p1.BringToFront()
    End Sub
End Class
