''' <summary>
''' Shows a squat exercise guide built around one AnimateCtl that plays a GIF loaded from the
''' program's own folder. The constructor loads the first GIF and adds the control, and the Load
''' handler starts it playing. Menu handlers start, stop or slow the animation, and one menu handler
''' toggles between two GIFs using viewcounter as a 0/1 flag. The other menu items and the picture
''' boxes page through stacked panels by bringing one to the front, and PictureBox1 hides the form.
''' </summary>
Public Class Squats

    Private animCtl As AnimateCtl

    Dim delay2 As Int32 = 300
    Dim fw1 As Int32 = 235
    Dim fw2 As Int32 = 235
    Dim viewcounter As Int32 = 0
    Dim formDisplayCounter As Int32 = 0
    ''' <summary>
    ''' The folder comes from the full path of the executing assembly's first module, so the GIF
    ''' files are found beside the program whatever the current directory is.
    ''' </summary>
    Dim strAppDir As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().GetModules()(0).FullyQualifiedName)

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Me.animCtl = New AnimateCtl

        ' Only the bitmap is set here; playback starts in the Load handler, once the form is about
        ' to show.
        Me.animCtl.Bitmap = New Bitmap(strAppDir & "/squats_on_new_sb.gif")

        Me.Controls.Add(Me.animCtl)
    End Sub

    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem3a.Click

        Me.animCtl.StopAnimation()

    End Sub

    Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem4a.Click

        Me.animCtl.slowAnimation()

    End Sub

    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem1a.Click
        ' viewcounter is 0 while the first GIF is loaded and 1 after menuItem5 swaps in the second
        ' one. fw1 and fw2 are both 235, so either branch passes the same first argument.
        If viewcounter = 0 Then
            Me.animCtl.Location = New Point(5, 15)
            Me.animCtl.StartAnimation(fw1, 300, 30)
        Else
            Me.animCtl.Location = New Point(5, 15)
            Me.animCtl.StartAnimation(fw2, 300, 30)
        End If


    End Sub

    Public Sub menuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem5a.Click

        ' Each click flips viewcounter: 0 loads the second GIF and sets it to 1, and 1 loads the
        ' first GIF and sets it back to 0. Through this handler the flag only ever holds 0 or 1.
        If viewcounter = 0 Then
            Me.animCtl.Bitmap = New Bitmap(strAppDir & "/squats_on_new2_sb.gif")
            Me.animCtl.Location = New Point(5, 15)
            Me.animCtl.StartAnimation(fw2, 300, 30)
            viewcounter = viewcounter + 1


        Else
            Me.animCtl.Bitmap = New Bitmap(strAppDir & "/squats_on_new_sb.gif")
            Me.animCtl.Location = New Point(5, 15)
            Me.animCtl.StartAnimation(fw1, 300, 30)
            viewcounter = 0

        End If


    End Sub

    Private Sub menuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem10a.Click
        ' The content panels overlap, so bringing one to the front is how a page is shown.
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
        Dim ab As Int32 = 1
    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Hide keeps the form instance, with its loaded bitmap and viewcounter, for when it is
        ' shown again.
        Me.Hide()
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)


        Me.animCtl.Location = New Point(5, 15)
        Me.animCtl.StartAnimation(fw1, 300, 30)

    End Sub

    Private Sub Form_demo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.animCtl.Location = New Point(5, 15)
        ' Playback starts with the first GIF and fw1, matching viewcounter's starting value of 0.
        Me.animCtl.StartAnimation(fw1, 300, 30)

    End Sub

    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        ' PictureBox5 and PictureBox2 both lead to performance_p2, and PictureBox6 returns to
        ' performance_p1.
        performance_p2.BringToFront()
    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        performance_p1.BringToFront()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        start_position_p2.BringToFront()
    End Sub

    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        start_position_p1.BringToFront()
    End Sub

    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        performance_p3.BringToFront()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        performance_p2.BringToFront()
    End Sub
End Class
