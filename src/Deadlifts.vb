' Shows an animated deadlift GIF in an AnimateCtl placed at (5, 15) and lets menu items and
' picture boxes raise text panels. The constructor loads the first GIF and adds the control, and
' the Load handler then starts playback, so the control must exist before Load runs. Menu item 5
' swaps between two GIFs, tracked by viewcounter, and restarts playback with the width paired to
' that GIF. Picture boxes act as next and back links between the numbered pages of each topic.
Imports System.IO
Public Class Deadlifts

    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Created in the constructor; every handler below assumes it is already set.
    ''' </summary>
    Private animCtl As AnimateCtl

    'delay for slow mounting and dismounting
    Dim delay2 As Integer = 300


    'frames used for demo
    Dim fw1 As Integer = 235
    Dim fw2 As Integer = 235
    ''' <summary>
    ''' 0 means the first GIF is loaded and 1 the second; only menu item 5 changes it.
    ''' </summary>
    Dim viewcounter As Integer = 0
    Dim formDisplayCounter As Integer = 0
    ''' <summary>
    ''' Directory of the executing assembly's first module, used as the base for the GIF file names.
    ''' </summary>
    Dim strAppDir As String = Path.GetDirectoryName( _
                            System.Reflection.Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)


    Public Sub New()
        MyBase.New()
        InitializeComponent()

        animCtl = New AnimateCtl
        ' New Bitmap throws if the file is missing, so the form cannot be constructed without it.
        animCtl.Bitmap = New Bitmap(strAppDir + "/real_deadlifts_on_sb.gif")
        Me.Controls.Add(animCtl)
    End Sub


    Private Sub menuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
        animCtl.StopAnimation()
    End Sub

    Private Sub menuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        animCtl.slowAnimation()
    End Sub

    ''' <summary>
    ''' Restarts whichever GIF is loaded, choosing the width by viewcounter without changing it.
    ''' </summary>
    Private Sub menuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem1a.Click

        If viewcounter = 0 Then
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 350, 30)

        Else

            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 350, 30)

        End If
    End Sub

    ''' <summary>
    ''' Toggles the GIF: from 0 it loads the second file and sets 1, and from 1 it reloads the first
    ''' and resets to 0. A new Bitmap is built on each click.
    ''' </summary>
    Sub menuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem5a.Click
        If viewcounter = 0 Then
            animCtl.Bitmap = New Bitmap(strAppDir + "/real_deadlifts_on2_sb.gif")

            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 350, 30)
            viewcounter = viewcounter + 1
        Else
            animCtl.Bitmap = New Bitmap(strAppDir + "/real_deadlifts_on_sb.gif")

            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 350, 30)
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
        Dim value As Integer = 1
    End Sub
    ''' <summary>
    ''' Hide keeps the form instance and its state, so it can be shown again.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Hide()
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 350, 30)

    End Sub

    ''' <summary>
    ''' Starts the first GIF as soon as the form loads, before any menu choice.
    ''' </summary>
    Private Sub Form_demo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 350, 30)

    End Sub


    ''' <summary>
    ''' These handlers page within a topic: 5 and 6 move between the performance pages, 8 and 9
    ''' between the purpose pages, and 3, 7, 10 and 11 step through the three start-position pages.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        performance_p2.BringToFront()
    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        performance_p1.BringToFront()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        start_position_p2.BringToFront()
    End Sub

    Private Sub PictureBox8_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        Panel_purpose_p2.BringToFront()
    End Sub

    Private Sub PictureBox9_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        Panel_purpose_p1.BringToFront()
    End Sub

    Private Sub PictureBox11_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        start_position_p1.BringToFront()
    End Sub

    Private Sub PictureBox7_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        start_position_p3.BringToFront()
    End Sub

    Private Sub PictureBox10_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        start_position_p2.BringToFront()
    End Sub
End Class
