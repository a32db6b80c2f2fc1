''' <summary>
''' Shows an animated exercise demonstration read from gif files next to the program, plus menu
''' items and picture boxes that switch which text panel is on top. The constructor builds the
''' animation control and loads the first gif, and Load starts it playing. menuItem5 swaps between
''' two gifs and uses viewcounter as a 0/1 flag recording which one is loaded. menuItem1 restarts
''' playback with the frame width that matches that flag, and the stop and slow items act on the
''' same control. Clicking PictureBox1 hides the form without disposing it, so the instance and its
''' state survive.
''' </summary>
Public Class Standing_Calf_Raises
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Passed as the second argument of every StartAnimation call in this form.
    ''' </summary>
    Dim delay2 As Integer = 400
    ''' <summary>
    ''' Frame width for the first gif. It must match that gif's frame layout.
    ''' </summary>
    Dim fw1 As Integer = 235 ' ** initialize frame width here
    Dim fw2 As Integer = 235 ' ** initialize frame width here
    ''' <summary>
    ''' 0 means the first gif is loaded and 1 means the second. menuItem5 only ever sets it to 1 or
    ''' back to 0.
    ''' </summary>
    Dim viewcounter As Integer = 0
    Dim formDisplayCounter As Integer = 0 ' Used to make sure this form is only displayed once by "main_menu.vb". 
    ' ** Initilization of starting location of form handled in "main_menu.vb".
    ' Load path of gif when form is activated.
    Dim strAppDir As String = System.IO.Path.GetDirectoryName( _
    System.Reflection.Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        animCtl = New AnimateCtl
        ' Bitmap throws if the file is missing, so the form cannot be built without this gif.
        animCtl.Bitmap = New Bitmap(strAppDir + "/standing_calfraises_on_new_sb.gif")
        Me.Controls.Add(animCtl)
    End Sub

    Private Sub menuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
        animCtl.StopAnimation()
    End Sub

    Private Sub menuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        animCtl.slowAnimation()
    End Sub

    Private Sub menuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem1a.Click
        ' Both branches must stay in step with the flag set in menuItem5_Click. Otherwise the
        ' frame width would not match the loaded gif.
        If (viewcounter = 0) Then
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, delay2, 30)
        Else
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, delay2, 30)
        End If
    End Sub

    Public Sub menuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem5a.Click
        ' Starting from load: the first click loads the second gif, plays it with fw2 and sets the
        ' flag to 1. The next click restores the first gif with fw1 and sets the flag to 0.
        If (viewcounter = 0) Then
            animCtl.Bitmap = New Bitmap(strAppDir + "/standing_calfraises_on_new2_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, delay2, 30)
            viewcounter = viewcounter + 1
        Else
            animCtl.Bitmap = New Bitmap(strAppDir + "/standing_calfraises_on_new_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, delay2, 30)
            viewcounter = 0
        End If
    End Sub

    Private Sub menuItem10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem10a.Click
        ' The panels are paged by z-order. Each click raises one panel above its siblings and does
        ' not hide the others.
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
        Dim x As Integer
        x = 1

    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Me.Hide()
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, delay2, 30)
    End Sub


    Private Sub Form_demo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, delay2, 30)
    End Sub


    ''' <summary>
    ''' The picture boxes step through the performance pages p1 and p2 and the start position pages
    ''' p1 to p3.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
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
        start_position_p3.BringToFront()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        start_position_p2.BringToFront()
    End Sub

End Class
