''' <summary>
''' A Windows form that plays an animated GIF of the exercise in an AnimateCtl placed at (58, 15),
''' and uses menu items and picture boxes to bring instruction panels to the front. The constructor
''' loads the first GIF and adds the control, and the Load handler then starts playback, so the
''' bitmap has to be assigned before any StartAnimation call. viewcounter records which of the two
''' GIF files is loaded and is shared by the play handler and the toggle handler. Clicking
''' PictureBox1 hides the form instead of closing it, so this instance and its animation state can
''' be shown again.
''' </summary>
Public Class Front_Dumbbell_Raises
    Inherits System.Windows.Forms.Form

    Private animCtl As AnimateCtl
    Dim delay2 As Integer = 300
    Dim fw1 As Integer = 125
    Dim fw2 As Integer = 125
    ''' <summary>
    ''' 0 means the "_on_sb" GIF is loaded and 1 means the "_on2_sb" GIF is loaded. Only
    ''' menuItem5_Click changes it, alternating between these two values.
    ''' </summary>
    Dim viewcounter As Integer = 0
    Dim formDisplayCounter As Integer = 0
    ''' <summary>
    ''' Folder of the running assembly's first module. Every GIF path is built from it, so the files
    ''' must sit beside the executable.
    ''' </summary>
    Dim strAppDir As String = System.IO.Path.GetDirectoryName( _
        System.Reflection.[Assembly].GetExecutingAssembly.GetModules()(0).FullyQualifiedName)

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        animCtl = New AnimateCtl
        ' Assigned here rather than in Load because Form_demo_Load starts the animation straight
        ' away and needs a bitmap already in place.
        animCtl.Bitmap = _
                New Bitmap(strAppDir & "/front_dumbell_raises_on_sb.gif")
        Me.Controls.Add(animCtl)
    End Sub

#End Region
    Private Sub menuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
        animCtl.StopAnimation()
    End Sub
    Private Sub menuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        animCtl.slowAnimation()
    End Sub
    Private Sub menuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem1a.Click
        ' Both branches set the same location and differ only in passing fw1 or fw2. Both are 125
        ' as initialised, so the two calls currently behave the same.
        If viewcounter = 0 Then
            animCtl.Location = New Point(58, 15)
            animCtl.StartAnimation(fw1, 300, 30)
            Exit Sub
        Else
            animCtl.Location = New Point(58, 15)
            animCtl.StartAnimation(fw2, 300, 30)
            Exit Sub
        End If
    End Sub
    Public Sub menuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem5a.Click
        ' Toggles the GIF. From 0 it loads the second file and sets the counter to 1. From 1 it
        ' reloads the first file and resets to 0, so two clicks return to the starting view.
        If viewcounter = 0 Then
            animCtl.Bitmap = _
            New Bitmap(strAppDir & "/front_dumbell_raises_on2_sb.gif")
            animCtl.Location = New Point(58, 15)
            animCtl.StartAnimation(fw2, 300, 30)
            viewcounter = (viewcounter + 1)
        Else
            animCtl.Bitmap = _
                    New Bitmap(strAppDir & "/front_dumbell_raises_on_sb.gif")
            animCtl.Location = New Point(58, 15)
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

    Private Sub MenuItem11_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim x As Integer = 1

    End Sub
    Private Sub PictureBox1_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Me.Hide()
    End Sub
    Private Sub Button1_Click_1(ByVal sender As Object, ByVal e As System.EventArgs)
        animCtl.Location = New Point(58, 15)
        animCtl.StartAnimation(fw1, 300, 30)
    End Sub
    Private Sub Form_demo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        animCtl.Location = New Point(58, 15)
        animCtl.StartAnimation(fw1, 300, 30)
    End Sub
    ''' <summary>
    ''' PictureBox5 and PictureBox6 page between the two performance panels, and PictureBox3 and
    ''' PictureBox4 do the same for the start-position panels.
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
