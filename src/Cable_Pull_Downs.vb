' Plays one of two animated GIFs through an AnimateCtl built in the constructor, and changes which
' page panel is shown in front. Menu items start, stop, slow or swap the animation. viewcounter
' records which GIF is loaded (0 for the first, 1 for the second), so each start call passes the
' matching fw1 or fw2. Picture boxes page between paired panels, and one hides the form.
Imports System.Reflection

Public Class Cable_Pull_Downs

    Inherits System.Windows.Forms.Form
    Private animCtl As AnimateCtl

    Dim delay2 As Integer = 350
    Dim fw1 As Integer = 235
    Dim fw2 As Integer = 235
    Dim viewcounter As Integer = 0
    Dim formDisplayCounter As Integer = 0
    Dim strAppDir As String

    Public Sub New()

        MyBase.New()
        ' The GIFs are looked up in the folder of the executing assembly's first module, not in
        ' the current working directory.
        strAppDir = System.IO.Path.GetDirectoryName([Assembly].GetExecutingAssembly().GetModules()(0).FullyQualifiedName)

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.animCtl = New AnimateCtl()
        ' The first GIF is loaded here to match viewcounter's starting value of 0, and before Load
        ' fires, so the Load handler always has a bitmap to play.
        Me.animCtl.Bitmap = New Bitmap(strAppDir + "/reversegrip_pulldowns_new_sb.gif")
        Controls.Add(Me.animCtl)

    End Sub

    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As [System].EventArgs) Handles menuItem3a.Click
        animCtl.StopAnimation()
    End Sub

    Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As [System].EventArgs) Handles menuItem4a.Click
        animCtl.slowAnimation()
    End Sub

    ''' <summary>
    ''' Replays whichever GIF is loaded without swapping it. fw1 or fw2 is chosen by viewcounter,
    ''' the same way menuItem5_Click pairs them.
    ''' </summary>
    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As [System].EventArgs) Handles menuItem1a.Click

        If Me.viewcounter = 0 Then
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 350, 30)

        Else
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 350, 30)
        End If

    End Sub

    ''' <summary>
    ''' Toggles between the two GIFs and keeps viewcounter in step. From 0 it loads the second GIF,
    ''' plays it with fw2 and sets 1. From 1 it reloads the first GIF with fw1 and resets to 0, so
    ''' two clicks return to the starting state.
    ''' </summary>
    Public Sub menuItem5_Click(ByVal sender As [Object], ByVal e As System.EventArgs) Handles menuItem5a.Click
        If Me.viewcounter = 0 Then
            animCtl.Bitmap = New Bitmap(strAppDir + "/reversegrip_pulldowns_new2_sb.gif")

            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 350, 30)
            Me.viewcounter = Me.viewcounter + 1
        Else
            animCtl.Bitmap = New Bitmap(strAppDir + "/reversegrip_pulldowns_new_sb.gif")

            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 350, 30)
            Me.viewcounter = 0
        End If
    End Sub

    Private Sub menuItem10_Click(ByVal sender As System.Object, ByVal e As [System].EventArgs) Handles menuItem10a.Click
        Panel_purpose_p1.BringToFront()
    End Sub

    Private Sub menuItem7_Click(ByVal sender As System.Object, ByVal e As [System].EventArgs) Handles menuItem7a.Click
        equipmnent_variations.BringToFront()
    End Sub

    Private Sub menuItem8_Click(ByVal sender As System.Object, ByVal e As [System].EventArgs) Handles menuItem8a.Click
        start_position_p1.BringToFront()
    End Sub

    Private Sub menuItem9_Click(ByVal sender As System.Object, ByVal e As [System].EventArgs) Handles menuItem9a.Click
        performance_p1.BringToFront()
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim w As Integer = 1

    End Sub

    ''' <summary>
    ''' Hide keeps the form instance alive, so the loaded GIF and viewcounter are still there if the
    ''' form is shown again.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Me.Hide()
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 350, 30)
    End Sub


    ''' <summary>
    ''' Starts the first GIF when the form opens, at the same location the menu handlers use.
    ''' </summary>
    Private Sub Form_demo_Load(ByVal sender As System.Object, ByVal e As [System].EventArgs) Handles MyBase.Load
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 350, 30)
    End Sub

    ''' <summary>
    ''' PictureBox5 and PictureBox6 page between the two performance panels.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        Me.performance_p2.BringToFront()
    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        Me.performance_p1.BringToFront()
    End Sub

    ''' <summary>
    ''' PictureBox3 and PictureBox7 page between the two start position panels.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Me.start_position_p2.BringToFront()
    End Sub

    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        Me.start_position_p1.BringToFront()
    End Sub

End Class
