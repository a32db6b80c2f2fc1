' Displays an animated front-squat demonstration in a form, along with overlapping text panels
' about the exercise. The constructor loads the first GIF into an AnimateCtl and adds it to the
' form, and the Load handler starts it playing. The menu handlers stop, slow or restart the
' animation. menuItem5 swaps between two GIFs and records which one is showing in viewcounter. The
' other menu items and the picture boxes choose a panel by bringing it in front of the others.
Option Explicit On

Imports System.Drawing.Drawing2D

Public Class Front_Squats

    ''' <summary>
    ''' This control is created and given its first bitmap in the constructor, so every handler
    ''' below assumes it already exists.
    ''' </summary>
    Private animCtl As AnimateCtl

    Dim delay2 As Integer = 300
    Dim fw1 As Integer = 235
    Dim fw2 As Integer = 235

    ''' <summary>
    ''' A value of 0 means front_squats_on_sb.gif is loaded, and 1 means front_squats_on2_sb.gif is
    ''' loaded. menuItem5 sets it, and menuItem1 reads it.
    ''' </summary>
    Dim viewcounter As Integer = 0
    Dim formDisplayCounter As Integer = 0

    ''' <summary>
    ''' The folder that holds the executing assembly's first module. The GIF paths add "/" and a
    ''' file name to it, so both GIFs must sit in that folder.
    ''' </summary>
    Dim strAppDir As String = System.IO.Path.GetDirectoryName( _
            System.Reflection.Assembly.GetExecutingAssembly().GetModules()(0).FullyQualifiedName)


    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Me.animCtl = New AnimateCtl()
        Me.animCtl.Bitmap = new Bitmap(strAppDir + "/front_squats_on_sb.gif")
        Me.Controls.Add(animCtl)

    End Sub

    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
        Me.animCtl.StopAnimation()
    End Sub

    Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        '' Slow Animate
        ' slow animate 
        Me.animCtl.slowAnimation()
    End Sub

    ''' <summary>
    ''' Restarts with fw1 for the first view and fw2 for the second, so the call matches whichever
    ''' GIF menuItem5 last loaded.
    ''' </summary>
    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem1a.Click
        If Me.viewcounter = 0 Then
            animCtl.Location = New Point(5, 15)
            Me.animCtl.StartAnimation(fw1, 300, 30)
        Else
            animCtl.Location = New Point(5, 15)
            Me.animCtl.StartAnimation(fw2, 300, 30)
        End If
    End Sub


    ''' <summary>
    ''' Worked example: with viewcounter at 0, a click loads the on2 GIF, starts it with fw2 and
    ''' sets viewcounter to 1. The next click loads the first GIF, starts it with fw1 and resets
    ''' viewcounter to 0.
    ''' </summary>
    Sub menuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem5a.Click

        '' SWITCH THE VIEW
        ' this will toggle to different views.

        If Me.viewcounter = 0 Then
            Me.animCtl.Bitmap = New Bitmap(strAppDir + "/front_squats_on2_sb.gif")
            animCtl.Location = New Point(5, 15)
            Me.animCtl.StartAnimation(fw2, 300, 30)
            Me.viewcounter += 1
            Exit Sub
        Else
            Me.animCtl.Bitmap = New Bitmap(strAppDir + "/front_squats_on_sb.gif")
            animCtl.Location = New Point(5, 15)
            Me.animCtl.StartAnimation(fw1, 300, 30)
            Me.viewcounter = 0
            Exit Sub
        End If
    End Sub

    '' showing each panels
    Private Sub menuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem10a.Click
        ' The panels occupy the same area, so bringing one to the front is how it is shown.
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

        Dim swinging As Integer = 1
    End Sub

    ''' <summary>
    ''' Hide keeps the form instance and its fields, including viewcounter, instead of disposing of
    ''' them.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Me.Hide()
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        animCtl.Location = New Point(5, 15)

        Me.animCtl.StartAnimation(fw1, 300, 30)
    End Sub

    ''' <summary>
    ''' On load viewcounter is still 0, so the first GIF is started with fw1.
    ''' </summary>
    Private Sub Form_demo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        animCtl.Location = New Point(5, 15)
        Me.animCtl.StartAnimation(fw1, 300, 30)
    End Sub

    ''' <summary>
    ''' The picture boxes act as page buttons. PictureBox5 and PictureBox2 show performance_p2,
    ''' PictureBox4 shows performance_p3 and PictureBox6 shows performance_p1.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        performance_p2.BringToFront()
    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        performance_p1.BringToFront()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        start_position_p2.BringToFront()
    End Sub

    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        ' page1 of starting position
        start_position_p1.BringToFront()

    End Sub

    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        performance_p3.BringToFront()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        performance_p2.BringToFront()
    End Sub

End Class
