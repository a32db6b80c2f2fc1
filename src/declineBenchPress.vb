' Shows an animated GIF, loaded from the application's own folder, inside an AnimateCtl, and lets
' the user switch among overlaid information panels. The constructor creates the control with the
' first GIF, and the Load handler starts it. Menu items pause it, slow it, restart it, or swap
' between two GIFs; viewcounter records which GIF is loaded. Picture-box clicks bring panels
' forward, and one of them hides the form.
Imports System.IO
Imports System.Reflection

Public Class declineBenchPress
    Inherits System.Windows.Forms.Form
    Private mainMenu1 As System.Windows.Forms.MainMenu
    Dim animCtl As AnimateCtl
    Dim delay2 As Int32 = 300
    Dim fw1 As Int32 = 235
    Dim fw2 As Int32 = 235
    Dim viewcounter As Int32 = 0
    Dim formDisplayCounter As Int32 = 0
    ''' <summary>
    ''' Folder of the running assembly's first module. Every GIF path appends "/name.gif" to it, so
    ''' the images must sit next to the executable, or constructing the Bitmap fails.
    ''' </summary>
    Dim strAppDir As String = Path.GetDirectoryName( _
                          [Assembly].GetExecutingAssembly().GetModules()(0). _
                          FullyQualifiedName)

    Public Sub New()
        MyBase.New()
        '
        ' Required for Windows Form Designer support
        '
        InitializeComponent()

        ' Built after InitializeComponent and given its first image before being added to
        ' Controls; it starts animating only when the form loads.
        animCtl = New AnimateCtl
        animCtl.Bitmap = New Bitmap(strAppDir & "/decline_bench_on_sb.gif")
        Me.Controls.Add(animCtl)

    End Sub

    Private Sub menuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
        'pause animate
        animCtl.StopAnimation()
    End Sub
    Private Sub menuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        'play animate slower
        animCtl.slowAnimation()

    End Sub
    ''' <summary>
    ''' Restarts using the frame value that matches the loaded GIF: viewcounter 0 means the first
    ''' GIF with fw1, and anything else means the second GIF with fw2.
    ''' </summary>
    Private Sub menuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem1a.Click
        'start animate
        If viewcounter = 0 Then
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 300, 30)
        Else
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 300, 30)
        End If
    End Sub
    ''' <summary>
    ''' Toggle: with viewcounter 0, loads the second GIF, starts it with fw2 and sets the counter to
    ''' 1. The next click loads the first GIF, uses fw1 and resets the counter to 0, so the two
    ''' states alternate.
    ''' </summary>
    Sub menuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem5a.Click
        If viewcounter = 0 Then
            animCtl.Bitmap = New Bitmap(strAppDir & "/decline_bench_on2_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 300, 30)
            viewcounter = viewcounter + 1
        Else
            animCtl.Bitmap = New Bitmap(strAppDir & "/decline_bench_on_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 300, 30)
            viewcounter = 0
        End If
    End Sub
    ''' <summary>
    ''' The panels overlap; changing the z-order decides which one is visible, and nothing is shown
    ''' or hidden.
    ''' </summary>
    Private Sub menuItem10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem10a.Click
        'display purpose panel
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
    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim x As Integer
        x = 1
    End Sub
    ''' <summary>
    ''' Hide keeps the form instance and its animation state; it does not close or dispose the form.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Me.Hide()
    End Sub
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 300, 30)
    End Sub

    ''' <summary>
    ''' Uses fw1 because the constructor loaded the first GIF and viewcounter starts at 0.
    ''' </summary>
    Private Sub Form_demo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 300, 30)

    End Sub

    ''' <summary>
    ''' PictureBox5 and PictureBox6 page forward and back between the two performance panels.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        performance_p2.BringToFront()
    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        performance_p1.BringToFront()
    End Sub

    ''' <summary>
    ''' PictureBox3 and PictureBox2 both lead to start_position_p2, PictureBox4 leads to p3, and
    ''' PictureBox7 returns to p1.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        start_position_p2.BringToFront()
    End Sub

    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        start_position_p3.BringToFront()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        start_position_p2.BringToFront()
    End Sub

    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        start_position_p1.BringToFront()
    End Sub
End Class
