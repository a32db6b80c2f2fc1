' Form part that plays an animated GIF in an AnimateCtl and switches between stacked information
' panels. The constructor loads the first GIF from the application folder and adds the control,
' and Load then positions it and starts playback. menuItem5 swaps between two GIFs and records
' which one is loaded in viewcounter. menuItem1 reads viewcounter to restart the matching one.
' Menu items and picture boxes show a panel by bringing it to the front of the panels stacked in
' the same spot.
Partial Class Incline_Dumbbell_Bench_Press

    Private animCtl As AnimateCtl

    Private delay2 As Integer = 400
    Private fw1 As Integer = 235
    Private fw2 As Integer = 235
    ''' <summary>
    ''' Holds only 0 or 1 under the shown code: 0 while the first GIF is loaded, 1 after menuItem5
    ''' swaps in the second.
    ''' </summary>
    Private viewcounter As Integer = 0
    Private formDisplayCounter As Integer = 0
    ''' <summary>
    ''' Folder of the first module of the running assembly, so the GIFs are found next to the
    ''' executable whatever the working directory is; file names are appended with a leading "/".
    ''' </summary>
    Private strAppDir As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        animCtl = New AnimateCtl()
        ' The GIF must exist in that folder, because the Bitmap constructor throws and the form
        ' cannot be created without it.
        animCtl.Bitmap = New System.Drawing.Bitmap(strAppDir & "/incline_dbench_on_new_sb.gif")
        Me.Controls.Add(animCtl)

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "Control Panel functions"

    'Subsctirubed pause automated redisplay
    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
        animCtl.StopAnimation()
    End Sub
    Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        animCtl.slowAnimation()

    End Sub
    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem1a.Click
        ' Restarts whichever GIF viewcounter says is loaded, using fw1 for the first and fw2 for
        ' the second; both are 235 now, so only the field chosen differs.
        If viewcounter = 0 Then
            animCtl.Location = New System.Drawing.Point(5, 15)
            animCtl.StartAnimation(fw1, 400, 30)

        Else
            animCtl.Location = New System.Drawing.Point(5, 15)
            animCtl.StartAnimation(fw2, 400, 30)

        End If

    End Sub
    Public Sub menuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem5a.Click
        ' Toggle example: with viewcounter at 0, a click loads the second GIF, plays it with fw2
        ' and sets the counter to 1; the next click reloads the first GIF with fw1 and sets it
        ' back to 0.
        If viewcounter = 0 Then
            animCtl.Bitmap = New System.Drawing.Bitmap(strAppDir & "/incline_dbench_on_new2_sb.gif")
            animCtl.Location = New System.Drawing.Point(5, 15)
            animCtl.StartAnimation(fw2, 400, 30)
            viewcounter = viewcounter + 1

        Else
            animCtl.Bitmap = New System.Drawing.Bitmap(strAppDir & "/incline_dbench_on_new_sb.gif")
            animCtl.Location = New System.Drawing.Point(5, 15)
            animCtl.StartAnimation(fw1, 400, 30)

            viewcounter = 0

        End If
    End Sub


#End Region

#Region "Control Panel functions"
    ' equip variation menu control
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
        Dim dummy As Integer = 1
    End Sub

    ''' <summary>
    ''' Hiding rather than closing keeps this form instance, including viewcounter and the loaded
    ''' GIF, for the next time it is shown.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Me.Hide()
    End Sub


#End Region

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        animCtl.Location = New System.Drawing.Point(5, 15)
        animCtl.StartAnimation(fw1, 400, 30)
    End Sub

    Private Sub Form_demo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load always starts the first GIF with fw1, which matches viewcounter's starting value of
        ' 0.
        animCtl.Location = New System.Drawing.Point(5, 15)
        animCtl.StartAnimation(fw1, 400, 30)

    End Sub

    ''' <summary>
    ''' PictureBox3 and 7, 2 and 4, and 5 and 6 work as page-turn pairs, each bringing the p2 or p1
    ''' panel of the start position, purpose or performance pages to the front.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        start_position_p2.BringToFront()
    End Sub

    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        start_position_p1.BringToFront()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Panel_purpose_p2.BringToFront()
    End Sub

    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        Panel_purpose_p1.BringToFront()
    End Sub

    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        performance_p2.BringToFront()
    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        performance_p1.BringToFront()
    End Sub
End Class
