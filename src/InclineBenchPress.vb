Option Explicit On

Partial Public Class InclineBenchPress

    Private animCtl As AnimateCtl
    Private delay2 As Integer = 300
    ''' <summary>
    ''' fw1 and fw2 are equal, so both views differ only in the GIF loaded.
    ''' </summary>
    Private fw1 As Integer = 235
    Private fw2 As Integer = 235
    Private viewcounter As Integer = 0
    Private formDisplayCounter As Integer = 0
    ''' <summary>
    ''' Both GIFs are read from the folder of the running assembly's first module, so they must be
    ''' shipped beside the executable.
    ''' </summary>
    Private strAppDir As String = _
        System.IO.Path.GetDirectoryName( _
        System.Reflection.Assembly.GetExecutingAssembly().GetModules()(0).FullyQualifiedName)


    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        animCtl = New AnimateCtl
        ' A missing GIF makes the form's constructor throw.
        animCtl.Bitmap = New Bitmap(strAppDir & "/incline_benchpress_on_sb.gif")
        Me.Controls.Add(animCtl)

    End Sub

    Private Sub menuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
        animCtl.StopAnimation() 'Stops the Incline Bench Press animation
    End Sub

    Private Sub menuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        animCtl.slowAnimation()
    End Sub

    ''' <summary>
    ''' Play never reloads the bitmap. It replays whichever GIF Change View last loaded, so it
    ''' relies on viewcounter matching that bitmap.
    ''' </summary>
    Private Sub menuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem1a.Click
        If viewcounter = 0 Then 'checks the value of the counter...(counter default = 0)
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 300, 30) 'Plays the First WAy animation

        Else
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 300, 30) 'Plays the Second WAy animation
        End If
    End Sub

    ''' <summary>
    ''' viewcounter only ever holds 0 or 1. Each click swaps the GIF and restarts it, and Play reads
    ''' the flag afterwards, so the flag must change together with the bitmap.
    ''' </summary>
    Sub menuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem5a.Click
        If viewcounter = 0 Then 'checks the value of the currently executing counter ...(counter default = 0)


            animCtl.Bitmap = New Bitmap(strAppDir & "/incline_benchpress_on2_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 300, 30) 'Returns the user to second-way animation
            viewcounter += 1
        Else
            animCtl.Bitmap = New Bitmap(strAppDir & "/incline_benchpress_on_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 300, 30) 'returns the user to the first-way animation
            viewcounter = 0 'sets the counter back to 0
        End If
    End Sub

    ''' <summary>
    ''' All info panels share one location and size, and the one frontmost is the one shown. Purpose
    ''' is added first, so it shows at startup.
    ''' </summary>
    Private Sub menuItem10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem10a.Click
        Panel_purpose_p1.BringToFront() 'Displays the Purpose message for the exercise animation

    End Sub

    Private Sub menuItem7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem7a.Click
        equipmnent_variations.BringToFront() 'Displays info in Equipment Variations for the exercise animation


    End Sub

    Private Sub menuItem8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem8a.Click
        start_position_p1.BringToFront()

    End Sub

    Private Sub menuItem9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem9a.Click
        performance_p1.BringToFront()

    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim testInt As Integer = 1
    End Sub

    ''' <summary>
    ''' Hide keeps this instance and its animation state alive.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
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
    ''' The page icons flip between page 1 and page 2 of the same topic.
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

    Private Sub PictureBox4_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        start_position_p1.BringToFront()
    End Sub
End Class
