' Shows an animated exercise demonstration and its instruction panels on a form. The constructor
' loads the first GIF into an AnimateCtl, and the Load handler starts it playing. Menu handlers
' pause, slow, replay or switch between two GIF views. viewcounter records which view is showing,
' so that Play restarts with the matching width value. The other menu items and picture boxes
' bring text panels to the front.
Imports System.Data.SqlServerCe
Imports System.IO

Public Class Side_Leg_Raises
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created in the constructor and shared by every handler, which all act on this one control.
    ''' </summary>
    Private animCtl As AnimateCtl

    Private delay2 As Integer = 300
    Private fw1 As Integer = 235
    Private fw2 As Integer = 235

    ''' <summary>
    ''' Stays 0 or 1: 0 means the first GIF with fw1, and 1 means the second GIF with fw2.
    ''' </summary>
    Private viewcounter As Integer = 0
    Private formDisplayCounter As Integer = 0
    ''' <summary>
    ''' The folder of the executing module; every GIF path is built from it.
    ''' </summary>
    Private strAppDir As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)

    Public Sub New()
        InitializeComponent()
        animCtl = New AnimateCtl
        ' The bitmap is set before the control is added, so the Load handler can start it without
        ' loading anything else.
        animCtl.Bitmap = New Bitmap(strAppDir + "/side_leg_raises_on_sb.gif")
        Me.Controls.Add(animCtl)
    End Sub

    Private Sub menuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
        'PAUSE
        animCtl.StopAnimation()
    End Sub

    Private Sub menuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        'SLOW
        animCtl.slowAnimation()
    End Sub

    Private Sub menuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem1a.Click
        'Play
        If viewcounter = 0 Then
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 400, 30)
        Else
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 400, 30)
        End If
    End Sub


    ''' <summary>
    ''' Each click swaps the bitmap, restarts playback and flips the counter: 0 loads the second GIF
    ''' and becomes 1, and 1 reloads the first GIF and becomes 0.
    ''' </summary>
    Public Sub menuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem5a.Click
        'change VIEW
        If viewcounter = 0 Then
            animCtl.Bitmap = New Bitmap(strAppDir + "/side_leg_raises_on2_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 400, 30)
            viewcounter = viewcounter + 1
        Else
            animCtl.Bitmap = New Bitmap(strAppDir + "/side_leg_raises_on_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 400, 30)
            viewcounter = 0
        End If
    End Sub

    Private Sub menuItem10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem10a.Click
        'Purpose
        Panel_purpose_p1.BringToFront()
    End Sub

    Private Sub menuItem7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem7a.Click
        'Equipment Variations
        equipmnent_variations.BringToFront()
    End Sub

    Private Sub menuItem8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem8a.Click
        'Starting position
        start_position_p1.BringToFront()
    End Sub

    Private Sub menuItem9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem9a.Click
        'Performance
        performance_p1.BringToFront()
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim var As Integer
        var = 1
    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Hide keeps the form instance, so its state remains if it is shown again.
        Me.Hide()
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 400, 30)
    End Sub

    Private Sub Form_demo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'on-demand animation
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 400, 30)
    End Sub


    Private Sub PictureBox5_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        ' This picture box and PictureBox6 page between the two performance panels.
        performance_p2.BringToFront()
    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        performance_p1.BringToFront()
    End Sub
End Class
