''' <summary>
''' Plays an animated GIF of the exercise in an AnimateCtl and brings text panels to the front from
''' menu items and picture boxes. The constructor loads the first GIF and adds the control, and the
''' Load handler then starts it, so a bitmap is set before any StartAnimation call. A menu item
''' swaps between two GIFs, and viewcounter records which one is showing.
''' </summary>
Public Class Barbell_Upright_Rows
    Inherits System.Windows.Forms.Form

    Private mainMenu1 As System.Windows.Forms.MainMenu
    Private animCtl As AnimateCtl
    Dim delay2 As Int32 = 400
    ''' <summary>
    ''' fw1 goes with the first GIF and fw2 with the second, but both are 235, so either view starts
    ''' with the same value.
    ''' </summary>
    Dim fw1 As Int32 = 235
    Dim fw2 As Int32 = 235

    ''' <summary>
    ''' Works as a flag: it is 0 while the first GIF is loaded and 1 after menuItem5 loads the
    ''' second.
    ''' </summary>
    Dim viewcounter As Int32 = 0
    Dim formDisplayCounter As Int32 = 0

    ''' <summary>
    ''' The folder of the running executable's first module; the GIF paths are built from it, so the
    ''' files must sit beside the executable.
    ''' </summary>
    Private strAppDir As String = System.IO.Path.GetDirectoryName( _
       System.Reflection.Assembly.GetExecutingAssembly.GetModules()(0). _
       FullyQualifiedName)

    Public Sub New()
        MyBase.New()

        '
        ' Required for Windows Form Designer support
        '
        InitializeComponent()

        '
        ' Initialize the AnimateCtl Control
        '
        animCtl = New AnimateCtl

        ' Set the Bitmap - needs to be a .gif with one or more frames
        animCtl.Bitmap = New Bitmap(strAppDir & "/barbell_uprightrows_on_new_sb.gif")

        ' Add it to the Form's Control collection
        Controls.Add(animCtl)

    End Sub


    Private Sub menuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
        Me.animCtl.StopAnimation()

    End Sub

    Private Sub menuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        Me.animCtl.slowAnimation()
    End Sub

    Private Sub menuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem1a.Click
        ' Restarts the current GIF without swapping it, using the width that matches viewcounter.
        If viewcounter = 0 Then
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 400, 30)
        Else
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 400, 30)
        End If
    End Sub

    ''' <summary>
    ''' From view 0 this loads the second GIF and sets the flag to 1; from view 1 it reloads the
    ''' first GIF and sets it back to 0. The bitmap is replaced before StartAnimation so that the
    ''' new frames play.
    ''' </summary>
    Public Sub menuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem5a.Click
        If viewcounter = 0 Then
            animCtl.Bitmap = New Bitmap(strAppDir & "/barbell_uprightrows_on_new2_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 400, 30)
            viewcounter = viewcounter + 1
        Else
            animCtl.Bitmap = New Bitmap(strAppDir & "/barbell_uprightrows_on_new_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 400, 30)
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
        Dim a As Integer = 1

    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Hides rather than closes, so the form and its viewcounter survive until it is shown
        ' again.
        Me.Hide()
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 400, 30)
    End Sub

    Private Sub Form_demo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 400, 30)
    End Sub

    ''' <summary>
    ''' Picture boxes 5 and 6 page between the two performance panels, and 3 and 7 page between the
    ''' two start position panels.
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

    Private Sub PictureBox2_Clicked(ByVal sender As Object, ByVal e As System.EventArgs)
        start_position_p2.BringToFront()
    End Sub

    Private Sub PictureBox7_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        start_position_p1.BringToFront()
    End Sub
End Class
