''' <summary>
''' Plays an exercise animation from a GIF in an AnimateCtl and uses menu items to play, slow, stop
''' or switch between two GIF views. Other menu items and picture boxes bring information panels to
''' the front. The constructor loads the first GIF, and the Load handler starts it. viewcounter
''' records which view is loaded (0 or 1), and the play and toggle handlers use it to choose between
''' fw1 and fw2.
''' </summary>
Public Class Rear_Leg_Scissors

    Private animCtl As AnimateCtl
    Private delay2 As Integer = 300
    Private fw1 As Integer = 235
    Private fw2 As Integer = 235
    Private viewcounter As Integer = 0
    Private formDisplayCounter As Integer = 0
    ''' <summary>
    ''' The folder of the running assembly's first module; GIF paths are built by appending "/" and
    ''' a file name to it.
    ''' </summary>
    Private strAppDir As String = System.IO.Path.GetDirectoryName( _
 System.Reflection.Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        ' Init
        animCtl = New AnimateCtl()
        ' The Load handler starts playback without setting a bitmap, so this GIF is what plays
        ' first.
        animCtl.Bitmap = New Bitmap(strAppDir + "/rear_leg_scissors_on_sb.gif")
        Controls.Add(animCtl)
    End Sub

    Private Sub menuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
        ' Select Option to STOP animation
        animCtl.StopAnimation()
    End Sub

    Private Sub menuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        ' Select Option to SLOW animation
        animCtl.slowAnimation()
    End Sub

    Private Sub menuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem1a.Click
        ' Select Option to PLAY animation
        If viewcounter = 0 Then
            animCtl.Location = New System.Drawing.Point(5, 15)
            animCtl.StartAnimation(fw1, 400, 30)
        Else
            animCtl.Location = New System.Drawing.Point(5, 15)
            animCtl.StartAnimation(fw2, 400, 30)
        End If
    End Sub


    Public Sub menuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem5a.Click
        ' This handler toggles the view. Starting at 0, it loads the on2 GIF, plays it with fw2
        ' and sets the counter to 1. The next click loads the first GIF with fw1 and resets the
        ' counter to 0.
        If viewcounter = 0 Then
            animCtl.Bitmap = New Bitmap(strAppDir + "/rear_leg_scissors_on2_sb.gif")
            animCtl.Location = New System.Drawing.Point(5, 15)
            animCtl.StartAnimation(fw2, 400, 30)

            viewcounter = viewcounter + 1
        Else
            animCtl.Bitmap = New Bitmap(strAppDir + "/rear_leg_scissors_on_sb.gif")
            animCtl.Location = New System.Drawing.Point(5, 15)
            animCtl.StartAnimation(fw1, 400, 30)

            viewcounter = 0     'first view
        End If

    End Sub

    Private Sub menuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem10a.Click
        'purpose
        Panel_purpose_p1.BringToFront()


    End Sub

    Private Sub menuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem7a.Click
        'equipmnent_variations
        equipmnent_variations.BringToFront()


    End Sub

    Private Sub menuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem8a.Click
        'start_position_p1
        start_position_p1.BringToFront()


    End Sub

    Private Sub menuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem9a.Click
        'performance_p1
        performance_p1.BringToFront()


    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim z As Integer
        z = 1
    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Hide keeps this form instance and its animation state, so the form can be shown again
        ' without rebuilding it.
        Me.Hide()


    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        animCtl.Location = New System.Drawing.Point(5, 15)
        animCtl.StartAnimation(fw1, 400, 30)
    End Sub

    Private Sub Form_demo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        animCtl.Location = New System.Drawing.Point(5, 15)
        animCtl.StartAnimation(fw1, 400, 30)
    End Sub

    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        'performance_p2
        performance_p2.BringToFront()

    End Sub


    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        'performance_p1
        performance_p1.BringToFront()

    End Sub
End Class
