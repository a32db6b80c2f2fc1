' Shows an exercise demonstration: an AnimateCtl plays an animated GIF loaded from the
' executable's folder, while menu items and picture boxes switch between overlapping content
' panels. The constructor loads the first GIF and adds the control, and Load starts it playing.
' viewcounter records which of two GIFs is loaded. Each start or restart must pair that GIF with
' its own location and fw value.
Imports System.IO


Public Class Seated_Cable_Rows
    Inherits System.Windows.Forms.Form

    Dim animCtl As AnimateCtl
    Dim delay2 As Integer = 300
    Dim fw1 As Integer = 125
    Dim fw2 As Integer = 235
    ''' <summary>
    ''' 0 while the first GIF is loaded and 1 after menuItem5 switches to the second; menuItem1
    ''' reads it to restart with matching settings.
    ''' </summary>
    Dim viewcounter As Integer = 0
    Dim formDisplayCounter As Integer = 0
    ''' <summary>
    ''' Folder of the running assembly's first module, so the GIFs are found beside the executable
    ''' whatever the working directory is.
    ''' </summary>
    Dim strAppDir As String = Path.GetDirectoryName( _
        System.Reflection.Assembly.GetExecutingAssembly().GetModules()(0).FullyQualifiedName)
    Public Sub New()
        MyBase.New()

        '
        ' Required for Windows Form Designer support
        '
        InitializeComponent()

        ' Only the bitmap is set here; playback waits for the Load handler.
        animCtl = New AnimateCtl
        animCtl.Bitmap = New Bitmap(strAppDir + "/seated_cablerows_on_new_sb.gif")
        Me.Controls.Add(animCtl)

    End Sub

    Private Sub menuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
        animCtl.StopAnimation()
    End Sub
    Private Sub menuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        animCtl.slowAnimation()
    End Sub
    Private Sub menuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem1a.Click
        ' Restarts whichever GIF is loaded: the first uses point (58, 15) with fw1, the second
        ' point (5, 15) with fw2.
        If viewcounter = 0 Then
            animCtl.Location = New System.Drawing.Point(58, 15)
            animCtl.StartAnimation(fw1, 300, 30)
        Else
            animCtl.Location = New System.Drawing.Point(5, 15)
            animCtl.StartAnimation(fw2, 300, 30)
        End If
    End Sub
    ''' <summary>
    ''' Toggles views. From 0 it loads the second GIF at x = 5 with fw2 and sets the counter to 1.
    ''' The next click loads the first GIF at x = 58 with fw1 and resets the counter to 0.
    ''' </summary>
    Public Sub menuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem5a.Click
        If viewcounter = 0 Then
            animCtl.Bitmap = New Bitmap(strAppDir + "/seated_cablerows_on2_new_sb.gif")
            animCtl.Location = New System.Drawing.Point(5, 15)
            animCtl.StartAnimation(fw2, 300, 30)
            viewcounter += 1
        Else
            animCtl.Bitmap = New Bitmap(strAppDir + "/seated_cablerows_on_new_sb.gif")
            animCtl.Location = New System.Drawing.Point(58, 15)
            animCtl.StartAnimation(fw1, 300, 30)
            viewcounter = 0
        End If
    End Sub
    ''' <summary>
    ''' Each handler brings one panel to the top, covering the others stacked in the same area.
    ''' </summary>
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
        Dim n As Integer
        n = 1
    End Sub
    ''' <summary>
    ''' Hide keeps the form instance and its state, so it can be shown again.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Me.Hide()
    End Sub
    Private Sub Button1_Click_1(ByVal sender As Object, ByVal e As System.EventArgs)

        animCtl.Location = New System.Drawing.Point(58, 15)
        animCtl.StartAnimation(fw1, 300, 30)

    End Sub

    ''' <summary>
    ''' Starts the first view, matching viewcounter's initial 0.
    ''' </summary>
    Private Sub Form_demo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '
        ' Stuff happening when the form loads
        '

        animCtl.Location = New System.Drawing.Point(58, 15)
        animCtl.StartAnimation(fw1, 300, 30)

    End Sub
    ''' <summary>
    ''' Picture boxes act as page links between a section's panels; PictureBox2 also leads to
    ''' performance_p2 and PictureBox4 to performance_p3.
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
    Private Sub PictureBox7_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        start_position_p1.BringToFront()
    End Sub
    Private Sub PictureBox2_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        performance_p2.BringToFront()
    End Sub
    Private Sub PictureBox4_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        performance_p3.BringToFront()
    End Sub
End Class
