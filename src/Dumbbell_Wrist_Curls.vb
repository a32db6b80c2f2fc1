' Plays an animated GIF of an exercise in an AnimateCtl hosted on this form, with menu-driven
' information panels alongside. The constructor creates the control and loads the first GIF from
' the assembly's folder, and the Load handler starts playback. viewcounter records which of two
' GIFs is loaded: menuItem5 swaps it and restarts, while menuItem1 replays the current one with
' its matching frame count. Other menu items and picture boxes raise a single panel to the front,
' paging between p1 and p2 panels.
Imports System.IO
Imports System.Reflection

Partial Public Class Dumbbell_Wrist_Curls
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Form Designer.
        InitializeComponent()
        ' strAppDir is already set here because VB runs field initializers right after MyBase.New,
        ' before the rest of this constructor body.
        animCtl = New AnimateCtl
        animCtl.Bitmap = New Bitmap(strAppDir & "/dumbbell_wristcurls_on_new_sb.gif")
        'One Control contains another Control
        'means one Control is the parent of the other Control
        'that is in containment
        Me.Controls.Add(animCtl)

    End Sub
    Dim delay2 As Integer = 300 'milliseconds
    Dim fw1 As Integer = 235 'these are the frame counts
    Dim fw2 As Integer = 235 'these are the frame counts
    ''' <summary>
    ''' 0 while the first GIF is loaded, 1 while the second is; only menuItem5 changes it.
    ''' </summary>
    Dim viewcounter As Integer = 0
    Dim formDisplayCounter As Integer = 0
    ''' <summary>
    ''' Folder of the running assembly's first module; GIF paths append a file name after a forward
    ''' slash, which Windows file APIs accept.
    ''' </summary>
    Dim strAppDir As String = System.IO.Path.GetDirectoryName(Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)

    Private Sub menuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
        animCtl.StopAnimation() 'this will pause the animation
    End Sub
    Private Sub menuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        animCtl.slowAnimation() 'this will give slow motion effect
    End Sub

    Private Sub menuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem1a.Click
        ' Picks the frame count that matches the loaded GIF, so a replay uses the right length
        ' even though both values are 235.
        If viewcounter = 0 Then
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 300, 30)
        Else
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 300, 30)
        End If

    End Sub
    Public Sub menuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem5a.Click
        ' Toggle: from 0 it loads the second GIF and sets 1, and from 1 it loads the first GIF and
        ' resets to 0, so repeated clicks alternate between the two views.
        If viewcounter = 0 Then
            animCtl.Bitmap = New Bitmap(strAppDir & "/dumbbell_wristcurls_on_new2_sb.gif")

            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 300, 30)
            viewcounter = viewcounter + 1
        Else
            animCtl.Bitmap = New Bitmap(strAppDir & "/dumbbell_wristcurls_on_new_sb.gif")

            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 300, 30)
            viewcounter = 0

        End If

    End Sub
    Private Sub menuItem10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem10a.Click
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
        Dim run As Integer = 1
    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        'due to the modal property of the dialog box, hiding the form will allow the menu to reappear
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
    ''' Picture boxes 5 and 6, and 3 and 4, work as next and back buttons, raising page 2 or page 1
    ''' of the performance and start-position panels.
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
