' Shows a looping GIF demonstration of the exercise in an AnimateCtl. Menu items start, stop or
' slow the animation, or switch between two GIF files, while other menu items and picture boxes
' page through panels by bringing one to the front. viewcounter records which GIF is loaded, 0 for
' the first file and 1 for the second, so each restart passes the width value that matches that
' file. The constructor loads the first GIF before Load fires, and Load starts it playing.
Imports System.IO

Partial Public Class Vertical_Leg_Raises
    Private mainMenu1 As System.Windows.Forms.MainMenu
    Private delay2 As Integer = 300
    ''' <summary>
    ''' fw1 is used with leg_raises_on_new_sb.gif and fw2 with leg_raises_on_new2_sb.gif, and
    ''' viewcounter only switches between 0 and 1.
    ''' </summary>
    Private fw1 As Integer = 235, fw2 As Integer = 235, viewcounter As Integer = 0

    Private animCtl As AnimateCtl

    Dim formDisplayCounter As Integer = 0

    ''' <summary>
    ''' Field initializers run before the constructor body, so this folder is already set when the
    ''' first GIF is loaded; the GIF files must sit in the same folder as the executable's module.
    ''' </summary>
    Dim strAppDir As String = Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)

    Public Sub New()

        MyBase.New()
        InitializeComponent()
        animCtl = New AnimateCtl()
        animCtl.Bitmap = New Bitmap(strAppDir & "/leg_raises_on_new_sb.gif")
        Controls.Add(animCtl)

    End Sub

    Private Sub menuItem3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuItem3a.Click
        animCtl.StopAnimation()
    End Sub

    Private Sub menuItem4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuItem4a.Click
        animCtl.slowAnimation()
    End Sub

    Private Sub menuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuItem1a.Click
        ' For example, after one menuItem5 click viewcounter is 1, so this branch restarts the
        ' animation with fw2 for the second GIF.
        If viewcounter = 0 Then

            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 300, 30)
        Else
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 300, 30)
        End If

    End Sub

    Public Sub menuItem5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuItem5a.Click

        ' Swaps to the other GIF, restarts it at the same location, then flips viewcounter; two
        ' clicks return to the first file with viewcounter back at 0.
        If viewcounter = 0 Then
            animCtl.Bitmap = New Bitmap(strAppDir & "/leg_raises_on_new2_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 300, 30)
            viewcounter = viewcounter + 1
        Else
            animCtl.Bitmap = New Bitmap(strAppDir & "/leg_raises_on_new_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 300, 30)
            viewcounter = 0
        End If

    End Sub

    Private Sub menuItem10_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuItem10a.Click
        ' The panels overlap, so bringing one to the front is what makes it the visible page.
        Panel_purpose_p1.BringToFront()
    End Sub

    Private Sub menuItem7_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuItem7a.Click
        equipmnent_variations.BringToFront()
    End Sub

    Private Sub menuItem8_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuItem8a.Click
        start_position_p1.BringToFront()
    End Sub

    Private Sub menuItem9_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuItem9a.Click
        performance_p1.BringToFront()
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim count As Integer = 1
    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Hides rather than closes, so the form and its animation control stay alive and can be
        ' shown again.
        Me.Hide()
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 300, 30)
    End Sub

    Private Sub Form_demo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 300, 30)

    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        ' PictureBox3 and PictureBox7 act as next and previous buttons between the two
        ' start-position pages, and PictureBox5 and PictureBox6 do the same for the performance
        ' pages.
        start_position_p2.BringToFront()     ' hanging_position_page 2 panel
    End Sub


    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        start_position_p1.BringToFront()
    End Sub


    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Panel_purpose_p1.BringToFront()
    End Sub


    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        performance_p2.BringToFront()
    End Sub


    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        performance_p1.BringToFront()
    End Sub
End Class
