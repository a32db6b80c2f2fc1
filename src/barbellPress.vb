''' <summary>
''' Plays a barbell-press animation in an AnimateCtl and switches between instruction panels. The
''' constructor creates the animation control, loads the first bitmap from the application folder
''' and adds it to the form, and the Load handler then starts it. viewcounter records which of two
''' views is shown: 0 pairs the first bitmap with location (58,15) and fw1, and 1 pairs the second
''' bitmap with (5,15) and fw2. menuItem5 switches between the two views and menuItem1 restarts the
''' current one, so both must use the same pairing for each viewcounter value. The other handlers
''' bring a panel to the front to show a page, and PictureBox1 hides the form.
''' </summary>
Public Class barbellPress

    Private animCtl As AnimateCtl
    Dim delay2 As Integer = 300
    Dim fw1 As Integer = 125
    Dim fw2 As Integer = 235
    Dim viewcounter As Integer = 0
    Dim formDisplayCounter As Integer = 0
    ''' <summary>
    ''' Directory of the running assembly's first module; each bitmap path is built by appending a
    ''' "/" file name, so the GIFs must sit beside the executable.
    ''' </summary>
    Dim strAppDir As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)

    ''' <summary>
    ''' The designer controls are built first, so the animation control is added after them; it has
    ''' no location until the Load handler sets one.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Create a new instance of the AnimationControl User Control
        animCtl = New AnimateCtl
        ' Set the Bitmap property from a file in the strAppDir folder
        animCtl.Bitmap = New System.Drawing.Bitmap(strAppDir + "/barbell_press_on_new_sb.gif")
        ' Add the Animation Control to the Form Controls
        Me.Controls.Add(animCtl)
    End Sub

    Private Sub menuItem3_Click(ByVal sender As Object, _
                         ByVal e As System.EventArgs) Handles menuItem3a.Click
        ' Stop the animation
        animCtl.StopAnimation()
    End Sub

    Private Sub menuItem4_Click(ByVal sender As Object, _
                       ByVal e As System.EventArgs) Handles menuItem4a.Click
        ' Slow the animation

        animCtl.slowAnimation()
    End Sub

    Private Sub menuItem1_Click(ByVal sender As Object, _
                        ByVal e As System.EventArgs) Handles menuItem1a.Click
        ' Start the Animation
        If viewcounter = 0 Then
            ' Location and width follow viewcounter so that a restart matches the bitmap that is
            ' loaded, e.g. 0 gives (58,15) with fw1 = 125.
            animCtl.Location = New Point(58, 15)
            animCtl.StartAnimation(fw1, 300, 30)
        Else
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 300, 30)
        End If
    End Sub


    Public Sub menuItem5_Click(ByVal sender As Object, _
                        ByVal e As System.EventArgs) Handles menuItem5a.Click
        ' From 0 it loads the second bitmap, moves to (5,15), starts with fw2 = 235 and sets
        ' viewcounter to 1; from 1 it reloads the first bitmap at (58,15) with fw1 and resets
        ' viewcounter to 0.
        If viewcounter = 0 Then
            animCtl.Bitmap = New System.Drawing.Bitmap(strAppDir + "/barbell_press_on2_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 300, 30)
            viewcounter += 1
        Else
            animCtl.Bitmap = New System.Drawing.Bitmap(strAppDir + "/barbell_press_on_new_sb.gif")
            animCtl.Location = New Point(58, 15)
            animCtl.StartAnimation(fw1, 300, 30)
            viewcounter = 0
        End If

    End Sub


    ''' <summary>
    ''' Each section is shown by raising its panel to the top of the stack; no panel is hidden, so
    ''' the last one raised stays visible.
    ''' </summary>
    Private Sub menuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem10a.Click
        'Purpose
        Panel_purpose_p1.BringToFront()
    End Sub

    Private Sub menuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem7a.Click
        ' Equipment Variations
        equipmnent_variations.BringToFront()
    End Sub


    Private Sub menuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem8a.Click
        'starting instruction
        start_position_p1.BringToFront()
    End Sub

    Private Sub menuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem9a.Click
        ' performance instr
        performance_p1.BringToFront()
    End Sub
    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim q As Integer = 1
    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Hides rather than closes, so the form and its animation state survive and the form can
        ' be shown again.
        Me.Hide()
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        animCtl.Location = New Point(58, 15)
        animCtl.StartAnimation(fw1, 300, 30)
    End Sub

    Private Sub Form_demo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts the first view, which matches viewcounter's initial value of 0.
        animCtl.Location = New Point(58, 15)
        animCtl.StartAnimation(fw1, 300, 30)
    End Sub



    ''' <summary>
    ''' PictureBox5 and PictureBox6 page forward and back between the two performance panels.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        'next page
        performance_p2.BringToFront()

    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        'previous page
        performance_p1.BringToFront()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        ' Pages the starting-position instructions forward, and PictureBox7 returns to the first
        ' page.
        start_position_p2.BringToFront()
    End Sub
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        start_position_p2.BringToFront()
    End Sub

    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        start_position_p1.BringToFront()
    End Sub
End Class
