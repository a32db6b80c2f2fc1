''' <summary>
''' Shows an animated exercise demonstration in an AnimateCtl and lets menu items and picture boxes
''' switch between stacked content panels by bringing one to the front. The constructor loads the
''' first GIF from the assembly's directory, and the Load handler starts it at (5,15) with fw1.
''' menuItem5 toggles between two GIFs through viewcounter, changing bitmap, position and fw value
''' together, while menuItem1 restarts whichever view viewcounter marks as current. Clicking
''' PictureBox1 hides the form instead of closing it.
''' </summary>
Public Class Close_Grip_Chins
    Private animCtl As AnimateCtl
    Private delay2 As Integer = 300
    Private fw1 As Integer = 235
    Private fw2 As Integer = 125
    ''' <summary>
    ''' Zero means the first GIF at (5,15) with fw1, and any other value means the second GIF at
    ''' (58,15) with fw2.
    ''' </summary>
    Private viewcounter As Integer = 0
    Private formDisplayCounter as integer = 0
    ''' <summary>
    ''' Directory of the executing assembly's first module; each GIF path appends a slash and a file
    ''' name to it.
    ''' </summary>
    Private strAppDir As String = _
            System.IO.Path.GetDirectoryName( _
              System.Reflection.Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)

    Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        animCtl = New AnimateCtl
        ' The Bitmap constructor throws if the GIF is not beside the executable.
        animCtl.Bitmap = New Bitmap(strAppDir + "/close_grip_chins_on_sb.gif")
        Me.Controls.Add(animCtl)

    End Sub

    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
        animCtl.StopAnimation()
    End Sub

    Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        animCtl.slowAnimation()
    End Sub

    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem1a.Click

        ' Restarts the current view without reloading the bitmap, so the position and fw value
        ' must match the GIF that menuItem5 last loaded.
        If viewcounter = 0 Then
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 300, 30)
        Else
            animCtl.Location = New Point(58, 15)
            animCtl.StartAnimation(fw2, 300, 30)
        End If
        
    End Sub

    Public Sub menuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem5a.Click
        ' When viewcounter is 0, this loads the second GIF and sets it to 1; otherwise it loads
        ' the first and resets it to 0, so clicks alternate.
        If viewcounter = 0 Then
            animCtl.Bitmap = New Bitmap(strAppDir + "/close_grip_chins_on2_sb.gif")
            animCtl.Location = New Point(58, 15)
            animCtl.StartAnimation(fw2, 300, 30)
            viewcounter = viewcounter + 1
        Else
            animCtl.Bitmap = New Bitmap(strAppDir + "/close_grip_chins_on_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 300, 30)
            viewcounter = 0
        End If

    End Sub

    Private Sub menuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem10a.Click
        ' The panels overlap, so the one brought to front is the one shown.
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

        Dim hi As Integer = 1

    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox1.Click

        ' Hiding keeps this instance, and its viewcounter, alive for reuse.
        Me.Hide()

    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 300, 30)

    End Sub

    Private Sub Form_demo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Starts the first view, which matches viewcounter's initial 0.
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 300, 30)

    End Sub

    Private Sub PictureBox5_Clicked(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox5.Click
        performance_p2.BringToFront()

    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox6.Click
        performance_p1.BringToFront()

    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox3.Click
        start_position_p1.BringToFront()

    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox2.Click
        start_position_p2.BringToFront()
    End Sub
End Class
