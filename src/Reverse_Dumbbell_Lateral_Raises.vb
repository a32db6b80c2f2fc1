''' <summary>
''' Shows an animated GIF of the exercise in an AnimateCtl placed at (5,15), with menu items to
''' start, stop or slow it and to swap between two GIF views. The field viewcounter records which
''' GIF is loaded (0 for the first, 1 for the second), and the start handlers choose the
''' StartAnimation argument from it. Other menu items and picture boxes bring text panels to the
''' front, and PictureBox1 hides the form.
''' </summary>
Public Class Reverse_Dumbbell_Lateral_Raises
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        animCtl = New AnimateCtl()
        ' strAppDir is already set here because field initializers run right after MyBase.New,
        ' before the rest of this constructor.
        animCtl.Bitmap = New System.Drawing.Bitmap(strAppDir + "/reverse_overhead_dumbbell_laterals_on_sb.gif")
        Me.Controls.Add(animCtl)
    End Sub

    Private animCtl As AnimateCtl

    Private delay2 As Integer = 300
    ''' <summary>
    ''' fw1 goes with the first GIF and fw2 with the second as the first StartAnimation argument;
    ''' both are 235.
    ''' </summary>
    Private fw1 As Integer = 235
    Private fw2 As Integer = 235
    Private viewcounter As Integer = 0

    Dim formDisplayCounter As Integer = 0


    ''' <summary>
    ''' Folder holding the executing assembly's first module, so the GIF files are looked up beside
    ''' the program.
    ''' </summary>
    Dim strAppDir As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().GetModules()(0).FullyQualifiedName)

    Private Sub menuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
        animCtl.StopAnimation()

    End Sub

    Private Sub menuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        animCtl.slowAnimation()

    End Sub

    Private Sub menuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem1a.Click

        ' viewcounter changes only in menuItem5_Click, so this picks the argument that matches the
        ' GIF currently loaded.
        If viewcounter = 0 Then
            animCtl.Location = New Point(5, 15)

            animCtl.StartAnimation(fw1, 300, 30)

        Else
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 300, 30)

        End If
    End Sub

    Public Sub menuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem5a.Click

        ' Toggle: with viewcounter 0 a click loads the second GIF, starts it with fw2 and sets 1;
        ' the next click loads the first GIF, uses fw1 and resets to 0.
        If viewcounter = 0 Then
            animCtl.Bitmap = New System.Drawing.Bitmap(strAppDir + "/reverse_overhead_dumbbell_laterals_on2_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 300, 30)
            viewcounter = viewcounter + 1
        Else
            animCtl.Bitmap = New System.Drawing.Bitmap(strAppDir + "/reverse_overhead_dumbbell_laterals_on_sb.gif")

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


        Dim tempInt As Integer
        tempInt = 1


    End Sub


    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

        ' Hide leaves the form and its animation control in place so the form can be shown again.
        Me.Hide()

        Return

    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 300, 30)
    End Sub

    Private Sub Form_demo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        animCtl.Location = New Point(5, 15)
        ' The first view starts as soon as the form loads, with no menu click needed.
        animCtl.StartAnimation(fw1, 300, 30)

    End Sub


    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click

        ' PictureBox5 and PictureBox6 flip between the two performance panels.
        performance_p2.BringToFront()

    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click

        performance_p1.BringToFront()

    End Sub
End Class
