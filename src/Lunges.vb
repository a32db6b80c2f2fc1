''' <summary>
''' Shows an animated lunge demonstration in an AnimateCtl, with menu items and picture boxes that
''' bring information panels to the front. The constructor creates the control with the first GIF
''' and adds it to the form, and the Load handler starts it. viewcounter records which of two GIF
''' views is showing. The view-switch item swaps the bitmap and flips viewcounter, and Play restarts
''' whichever view is current. The panel handlers only reorder panels, so they leave the animation
''' alone.
''' </summary>
Public Class Lunges
    Private animCtl As AnimateCtl
    Private delay2 As Integer = 300
    'Frame values passed as the first argument of StartAnimation
    Private fw1 As Integer = 235
    ''' <summary>
    ''' Both frame values are 235, so switching views changes only the bitmap, not the first
    ''' StartAnimation argument.
    ''' </summary>
    Private fw2 As Integer = 235

    ''' <summary>
    ''' This is only ever 0 or 1: 0 means the first GIF with fw1, and 1 means the second GIF with
    ''' fw2.
    ''' </summary>
    Private viewcounter As Integer = 0
    Private formDisplayCounter As Integer = 0
    ''' <summary>
    ''' This is the folder of the running assembly's first module. Each GIF path appends "/name" to
    ''' it, so the images must sit beside the executable. As a field initializer it is set before
    ''' the constructor body reads it.
    ''' </summary>
    Dim strAppDir As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)

    Public Sub New()
        MyBase.New()
        '
        ' Required for Windows Form Designer support
        '
        InitializeComponent()
        animCtl = New AnimateCtl()
        ' The bitmap is assigned before the control joins the form, so the control has an image
        ' when Load starts it.
        animCtl.Bitmap = New Bitmap(strAppDir + "/barbell_lunges_on_new_sb.gif")

        Me.Controls.Add(animCtl)

    End Sub

    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
        'This method called if CONTROLS->PAUSE is selected
        'This method will stop the animation in the AnimateCtl
        animCtl.StopAnimation()
    End Sub

    Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        'This method called if CONTROLS->SLOWER is selected
        'This method slows down the animation in the AnimateCtl
        animCtl.slowAnimation()
    End Sub

    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem1a.Click
        'This method called if PLAY is selected
        'This method restarts the animation for the current view.

        If viewcounter = 0 Then
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 400, 30)
        Else
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 400, 30)

        End If
    End Sub

    Sub menuItem5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuItem5a.Click
        ' A worked toggle: from 0, a click loads the second GIF, starts it with fw2 and sets 1,
        ' and the next click loads the first GIF with fw1 and resets to 0.
        If viewcounter = 0 Then
            animCtl.Bitmap = New Bitmap(strAppDir + "/barbell_lunges_on_new2_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 400, 30)
            viewcounter = viewcounter + 1
        Else
            animCtl.Bitmap = New Bitmap(strAppDir + "/barbell_lunges_on_new_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 400, 30)
            viewcounter = 0
        End If
    End Sub
    Private Sub menuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem10a.Click
        ' BringToFront puts this panel on top of its siblings, so it covers whichever panel was
        ' showing before.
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
        Dim int As Integer = 1
    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        'This method will make the main menu visible again.
        Me.Hide()
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 300, 30)

    End Sub
    Private Sub Form_demo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'This method will start the animation when the form is loaded.
        animCtl.Location = New Point(5, 15)
        ' The second argument here is 300, whereas Play and the view switch pass 400.
        animCtl.StartAnimation(fw1, 300, 30)

    End Sub

    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        ' PictureBox5 and PictureBox2 both lead to performance_p2, PictureBox6 returns to p1, and
        ' PictureBox3 moves to p3.
        performance_p2.BringToFront()

    End Sub



    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        performance_p1.BringToFront()
    End Sub

    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        start_position_p1.BringToFront()
    End Sub
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        performance_p3.BringToFront()
    End Sub
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        performance_p2.BringToFront()
    End Sub
End Class
