''' <summary>
''' Plays a frame animation from GIF strips in the application folder and switches which content
''' panel is on top. The constructor loads the first strip into an AnimateCtl and adds it to the
''' form, and the Load handler starts it at once. Menu items stop, slow, restart or swap the strip,
''' with viewcounter recording which strip is loaded so a restart uses that strip's frame width.
''' Other menu items and picture boxes bring a chosen panel forward, and one picture box hides the
''' form.
''' </summary>
Public Class Smith_Shrugs

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Create the AnimateCtl
        animCtl = New AnimateCtl()
        ' strAppDir is already set here because VB runs field initializers right after MyBase.New,
        ' so this order must be kept.
        animCtl.Bitmap = New Bitmap(strAppDir & "/smith_shrugs_on_new_sb.gif")  ' Create the bitmap with full-screen as default
        Me.Controls.Add(animCtl)
    End Sub

    Private animCtl As AnimateCtl
    Private delay2 As Integer = 400
    Private fw1 As Integer = 235
    Private fw2 As Integer = 235
    ''' <summary>
    ''' 0 means the first strip is loaded and 1 the second; only menuItem5_Click changes it.
    ''' </summary>
    Private viewcounter As Integer = 0
    Private formDisplayCounter As Integer = 0
    ''' <summary>
    ''' Application directory
    ''' </summary>
    Dim strAppDir As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().GetModules()(0).FullyQualifiedName)

    Private Sub menuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
        animCtl.StopAnimation()
    End Sub

    Private Sub menuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        animCtl.slowAnimation()
    End Sub

    Private Sub menuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem1a.Click
        ' Restarts whichever strip is loaded without reloading it; fw1 and fw2 are both 235, so
        ' the branches give the same result unless one width is changed.
        If (viewcounter = 0) Then
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 400, 30)


        Else
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 400, 30)


        End If
    End Sub

    Public Sub menuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem5a.Click
        ' Each click swaps strips and flips the flag, so repeated clicks go 0 to 1 to 0,
        ' alternating the second and first strips.
        If (viewcounter = 0) Then
            animCtl.Bitmap = New Bitmap(strAppDir & "/smith_shrugs_on_new2_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 400, 30)
            viewcounter = viewcounter + 1
        Else
            animCtl.Bitmap = New Bitmap(strAppDir & "/smith_shrugs_on_new_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 400, 30)
            viewcounter = 0
        End If
    End Sub

    Private Sub menuItem10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem10a.Click

        ' Only the z-order changes, so the panel brought forward last covers the others.
        Me.Panel_purpose_p1.BringToFront()

    End Sub

    Private Sub menuItem7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem7a.Click

        Me.equipmnent_variations.BringToFront()

    End Sub

    Private Sub menuItem8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem8a.Click
        Me.start_position_p1.BringToFront()
    End Sub

    Private Sub menuItem9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem9a.Click
        Me.performance_p1.BringToFront()
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim i As Integer = 1
    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Hide keeps the form instance, so viewcounter and the loaded strip remain if it is shown
        ' again.
        Me.Hide()
    End Sub

    Private Sub Button1_Click_1(ByVal sender As Object, ByVal e As System.EventArgs)

        animCtl.Location = New Point(5, 15)

        animCtl.StartAnimation(fw1, 400, 30)
    End Sub

    Private Sub Form_demo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Starts the first strip on load, matching viewcounter's initial 0.
        animCtl.Location = New Point(5, 15)

        animCtl.StartAnimation(fw1, 400, 30)
    End Sub

    Private Sub PictureBox5_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        ' Pictures 5 and 6 page between the two performance panels, as 3 and 4 do for the start
        ' position panels.
        Me.performance_p2.BringToFront()

    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        Me.performance_p1.BringToFront()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Me.start_position_p2.BringToFront()
    End Sub

    Private Sub PictureBox4_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        Me.start_position_p1.BringToFront()

    End Sub

End Class
