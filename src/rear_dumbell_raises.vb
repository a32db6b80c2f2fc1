''' <summary>
''' Shows an animated GIF of the exercise in an AnimateCtl and lets menu items and picture clicks
''' bring text panels to the front. The constructor loads the first GIF from the program's folder
''' and adds the control, and the Load handler starts it playing. The shared viewcounter flips
''' between 0 and 1 on menuItem5 to choose which GIF is loaded and whether fw1 or fw2 is passed to
''' StartAnimation. The play item reads the same counter, so the value it passes matches the bitmap
''' that is showing.
''' </summary>
Public Class rear_dumbell_raises
    Dim animCtl As AnimateCtl
    Dim delay2 As Integer = 300
    Dim fw1 As Integer = 235
    Dim fw2 As Integer = 235
    Dim viewcounter As Integer = 0
    Dim formDisplayCounter As Integer = 0
    ''' <summary>
    ''' Built from the folder of the executing assembly's first module, so the GIFs are found beside
    ''' the program whatever the current directory is.
    ''' </summary>
    Dim strAppDir As String = System.IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)

    Public Sub New()
        InitializeComponent()
        ' The control gets its bitmap here, before Load fires, because Form_demo_Load calls
        ' StartAnimation on it straight away.
        animCtl = New AnimateCtl
        animCtl.Bitmap = New Bitmap(strAppDir + "/rear_dumbell_raises_on_sb.gif")
        Me.Controls.Add(animCtl)

    End Sub
    Private Sub menuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
        animCtl.StopAnimation()
    End Sub

    Private Sub menuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        animCtl.slowAnimation()
    End Sub

    ''' <summary>
    ''' Restarts the GIF that is loaded now, passing fw1 when viewcounter is 0 and fw2 otherwise;
    ''' both are 235, so the two branches currently act the same.
    ''' </summary>
    Private Sub menuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem1a.Click
        'Play reg

        If viewcounter = 0 Then
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 300, 30)
        Else
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 300, 30)
        End If
    End Sub

    ''' <summary>
    ''' From 0 it loads the on2 GIF with fw2 and sets viewcounter to 1; from 1 it reloads the first
    ''' GIF with fw1 and resets to 0, so repeated clicks alternate between the two files.
    ''' </summary>
    Sub menuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem5a.Click

        If viewcounter = 0 Then
            ' Each switch reads the file from disk again, and the Bitmap constructor throws if the
            ' file is missing.
            animCtl.Bitmap = New Bitmap(strAppDir + "/rear_dumbell_raises_on2_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 300, 30)
            viewcounter += 1
        Else
            animCtl.Bitmap = New Bitmap(strAppDir + "/rear_dumbell_raises_on_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 300, 30)
            viewcounter = 0
        End If
    End Sub

    Private Sub menuItem10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem10a.Click
        ' The panels overlap, and BringToFront puts the chosen one on top while the others stay
        ' where they are.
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
        Dim blah As Integer = 1
    End Sub

    ''' <summary>
    ''' Hide keeps the form and its animation control alive, so showing the form again reuses them.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Me.Hide()
    End Sub

    Private Sub Button1_Click_1(ByVal sender As Object, ByVal e As System.EventArgs)
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 300, 30)
    End Sub

    Private Sub Form_demo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        animCtl.Location = New Point(5, 15)
        ' Starts with the first GIF and fw1, which matches viewcounter's starting value of 0.
        animCtl.StartAnimation(fw1, 300, 30)

    End Sub

    Private Sub PictureBox5_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        ' PictureBox5 and PictureBox6 switch between the two performance panels, and PictureBox3
        ' and PictureBox7 do the same for the start position panels.
        performance_p2.BringToFront()
    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        performance_p1.BringToFront()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        start_position_p2.BringToFront()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As Object, ByVal e As System.EventArgs)
        start_position_p2.BringToFront()
    End Sub

    Private Sub PictureBox7_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        start_position_p1.BringToFront()
    End Sub
End Class
