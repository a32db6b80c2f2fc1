' Plays a GIF animation in an AnimateCtl on the form. Menu items stop, slow, restart or swap it,
' and other menu items and picture boxes bring one of several panels to the front. The constructor
' creates the control with the first GIF, and the Load handler starts it. The viewcounter field
' records which of the two GIFs is loaded, and the restart and swap handlers read it to choose fw1
' or fw2.
Imports System.Data.SqlServerCe
Imports System.Reflection
Imports System.IO

Partial Public Class Dumbbell_Bench_Press
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        animCtl = New AnimateCtl
        ' strAppDir is already set here because Visual Basic runs field initializers right after
        ' the MyBase.New call.
        animCtl.Bitmap = New Bitmap(strAppDir + "/dumbbell_bench_on_new_sb.gif")
        Me.Controls.Add(animCtl)

    End Sub

    Private mainMenu1 As MainMenu
    Private animCtl As AnimateCtl
    Private delay2 As Integer = 400
    Private fw1 As Integer = 235
    Private fw2 As Integer = 235
    ''' <summary>
    ''' Holds 0 while the first GIF is loaded and 1 while the second is; only menuItem5_Click
    ''' changes it.
    ''' </summary>
    Private viewcounter As Integer = 0
    Private formDisplayCounter As Integer = 0

    ''' <summary>
    ''' Directory of the running assembly's module file; the GIF names are appended to it with a
    ''' forward slash.
    ''' </summary>
    Dim strAppDir As String = Path.GetDirectoryName(Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)

    Private Sub menuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
        animCtl.StopAnimation()
    End Sub

    Private Sub menuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        animCtl.slowAnimation()
    End Sub

    Private Sub menuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem1a.Click
        ' Restarts with the setting that matches the loaded GIF: fw1 for view 0 and fw2 for view
        ' 1. Both start at 235.
        If viewcounter = 0 Then
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, delay2, 30)
        Else
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, delay2, 30)
        End If
    End Sub

    Sub menuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem5a.Click
        ' Loads the other GIF, starts it at once and flips viewcounter. For example, from 0 it
        ' loads the new2 GIF, uses fw2 and sets 1; the next click returns to the first GIF and 0.
        If viewcounter = 0 Then
            animCtl.Bitmap = New Bitmap(strAppDir + "/dumbbell_bench_on_new2_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, delay2, 30)
            viewcounter += 1
        Else
            animCtl.Bitmap = New Bitmap(strAppDir + "/dumbbell_bench_on_new_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, delay2, 30)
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
    Private Sub MenuItem11_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim n As Integer
        n = 1
    End Sub


    'Hides the current screen
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Hide keeps this form instance and its animation state, so the same form can be shown
        ' again.
        Me.Hide()
    End Sub


    Private Sub Button1_Click_1(ByVal sender As Object, ByVal e As System.EventArgs)
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, delay2, 30)
    End Sub


    Private Sub Form_demo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, delay2, 30)

    End Sub

    ''' <summary>
    ''' The picture boxes act as page buttons. PictureBox3, 2 and 5 show the second page of the
    ''' start position, purpose and performance panels, and PictureBox7, 4 and 6 return to the first
    ''' page.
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
