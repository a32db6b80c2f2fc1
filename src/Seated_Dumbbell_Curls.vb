''' <summary>
''' Plays an animated dumbbell-curl GIF in an AnimateCtl on the form and lets the menu start, stop,
''' slow or swap that animation, while other menu items and picture boxes bring information panels
''' to the front. The constructor loads the first GIF from the folder of the running assembly's
''' first module, and the Load handler starts it at (5, 15). The start and swap handlers share
''' viewcounter, which records which of the two GIFs is loaded: 0 for the first, 1 for the second.
''' Clicking PictureBox1 hides the form rather than closing it.
''' </summary>
Public Class Seated_Dumbbell_Curls
    Private animCtl As AnimateCtl
    Dim delay2 As Integer = 300
    Dim fw1 As Integer = 235
    Dim fw2 As Integer = 235
    ''' <summary>
    ''' Only menuItem5_Click changes this, toggling it between 0 and 1; menuItem1_Click reads it to
    ''' choose between fw1 and fw2.
    ''' </summary>
    Dim viewcounter As Integer = 0
    Dim formDisplayCounter As Integer = 0
    ''' <summary>
    ''' Resolved once per instance; each GIF path is built by appending "/name.gif" to this folder.
    ''' </summary>
    Dim strAppDir As String = IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().GetModules()(0).FullyQualifiedName)



    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' The animation control is created in code after InitializeComponent, and its bitmap is
        ' set here so the Load handler can start it straight away.
        animCtl = New AnimateCtl()
        animCtl.Bitmap = New Bitmap(strAppDir & "/dumbbell_curls_on_new_sb.gif")
        Me.Controls.Add(animCtl)

    End Sub


    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
        animCtl.StopAnimation()
    End Sub

    Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        animCtl.slowAnimation()
    End Sub

    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem1a.Click
        ' Restarting passes fw1 while the first GIF is loaded and fw2 after a swap, so the
        ' argument follows the current bitmap.
        If (viewcounter = 0) Then
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 300, 30)
        Else
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 300, 30)
        End If

    End Sub


    Public Sub menuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem5a.Click
        ' Swaps the GIF and restarts at once: from 0 it loads the second GIF, starts with fw2 and
        ' sets the counter to 1; from 1 it reloads the first GIF, starts with fw1 and resets the
        ' counter to 0.
        If (viewcounter = 0) Then
            animCtl.Bitmap = New Bitmap(strAppDir & "/dumbbell_curls_on_new2_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 300, 30)
            viewcounter += 1
        Else
            animCtl.Bitmap = New Bitmap(strAppDir & "/dumbbell_curls_on_new_sb.gif")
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
        Dim ee As Integer = 1
    End Sub


    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Hiding keeps this instance, with its loaded GIF and viewcounter, so it can be shown
        ' again.
        Me.Hide()
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 300, 30)

    End Sub

    Private Sub Form_demo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 300, 30)

    End Sub

    ''' <summary>
    ''' PictureBox5 and PictureBox6 page between the two performance panels, as PictureBox3 and
    ''' PictureBox4 do for the start-position panels.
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

    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        start_position_p1.BringToFront()
    End Sub
End Class
