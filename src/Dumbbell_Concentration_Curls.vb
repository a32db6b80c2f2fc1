' Runs an exercise demonstration form. An animated-GIF control is built in the constructor and
' started when the form loads, and menu handlers stop, slow, restart or swap the animation between
' two GIF files. The viewcounter field records which GIF is showing, so a restart picks the
' matching width argument. Other menu items and picture boxes bring text panels to the front, with
' pairs of picture boxes flipping a section between its first and second page. Images load from
' the directory of the executing assembly's first module.
Option Strict Off
Imports System.IO

Partial Public Class Dumbbell_Concentration_Curls

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        animCtl = New AnimateCtl
        ' strAppDir is a field initializer, so VB has already set it after MyBase.New() and before
        ' this line runs. The GIF path therefore resolves beside the program's module.
        animCtl.Bitmap = New System.Drawing.Bitmap(strAppDir & "/dumbbell_concentration_curls_on_sb.gif")
        Me.Controls.Add(animCtl)

    End Sub

    Private animCtl As AnimateCtl

    ''' <summary>
    ''' fw1 goes with the first GIF and fw2 with the second. Both are 235, so either branch of the
    ''' restart code passes the same first argument to StartAnimation.
    ''' </summary>
    Dim delay2 As Integer = 300, fw1 As Integer = 235, fw2 As Integer = 235
    ''' <summary>
    ''' Holds 0 while the first GIF is loaded and 1 while the second is; only menuItem5_Click
    ''' changes it.
    ''' </summary>
    Dim viewcounter As Integer = 0
    Dim formDisplayCounter As Integer = 0
    Dim strAppDir As String = Path.GetDirectoryName( _
    System.Reflection.Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)

    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
        animCtl.StopAnimation()
    End Sub

    Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        animCtl.slowAnimation()
    End Sub

    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem1a.Click
        ' Restarts the current GIF without swapping it, choosing the width argument by
        ' viewcounter.
        If viewcounter = 0 Then
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 300, 30)
        Else
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 300, 30)
        End If
    End Sub

    Public Sub menuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem5a.Click
        ' Swaps the GIF. At 0 it loads the second image and sets 1; otherwise it reloads the first
        ' and resets to 0. Either way the animation restarts at the same location.
        If viewcounter = 0 Then
            animCtl.Bitmap = New System.Drawing.Bitmap(strAppDir & "/dumbbell_concentration_curls_on2_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 300, 30)
            viewcounter = viewcounter + 1
        Else
            animCtl.Bitmap = New System.Drawing.Bitmap(strAppDir & "/dumbbell_concentration_curls_on_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 300, 30)
            viewcounter = 0
        End If

    End Sub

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
        Dim intpeter As Integer = 1
    End Sub


    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Hide keeps the form instance and its animation control alive rather than disposing them.
        Me.Hide()
    End Sub



    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        animCtl.Location = New Point(5, 15)

        animCtl.StartAnimation(fw1, 300, 30)
    End Sub

    Private Sub Form_demo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts the first GIF on load, which matches viewcounter's initial value of 0.
        animCtl.Location = New Point(5, 15)

        animCtl.StartAnimation(fw1, 300, 30)

    End Sub


    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        ' PictureBox5 and PictureBox6 flip the performance section between its two pages, and
        ' PictureBox3 and PictureBox4 do the same for the start position.
        performance_p2.BringToFront()
    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        performance_p1.BringToFront()

    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        start_position_p2.BringToFront()
    End Sub

    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        start_position_p1.BringToFront()
    End Sub

End Class
