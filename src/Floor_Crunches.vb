''' <summary>
''' Shows an animated exercise demo and a set of layered info panels on one form. The constructor
''' loads a GIF from the program's folder into an AnimateCtl, and the Load handler starts it; menu
''' items then stop, slow, replay or swap the clip. The viewcounter field records which of two GIFs
''' is loaded, and the replay and swap handlers both rely on it. Other menu items and picture boxes
''' switch pages by bringing one panel to the front, and PictureBox1 hides the form.
''' </summary>
Public Class Floor_Crunches

    Private delay2 As Int32 = 300
    Private fw1 As Int32 = 235
    Private fw2 As Int32 = 235

    ''' <summary>
    ''' Zero means the original GIF is loaded and one means the alternate; only menuItem5_Click
    ''' changes it.
    ''' </summary>
    Private viewcounter As Int32 = 0
    Private formDisplayCounter As Int32 = 0

    Dim strAppDir As String

    Public Sub New()
        ' GIFs are looked up beside the running assembly's first module, not in the current
        ' working directory.
        strAppDir = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)
        InitializeComponent()
        animCtl = New AnimateCtl()
        animCtl.Bitmap = New Bitmap(strAppDir & _
           "/floor_crunches_on_new_sb.gif")
        Me.Controls.Add(animCtl)
    End Sub

    Private Sub menuItem3_Click(ByVal sender As _
       System.Object, ByVal e As System.EventArgs) _
       Handles menuItem3a.Click
        animCtl.StopAnimation()
    End Sub

    Private Sub menuItem4_Click(ByVal sender As _
       System.Object, ByVal e As System.EventArgs) _
       Handles menuItem4a.Click
        animCtl.slowAnimation()
    End Sub

    Private Sub menuItem1_Click(ByVal sender As _
       System.Object, ByVal e As System.EventArgs) _
       Handles menuItem1a.Click

        ' Replays the loaded clip with the width value paired to it: fw1 for the original GIF when
        ' viewcounter is 0, fw2 after a swap. Both hold 235, so the branches differ only if one is
        ' changed.
        If viewcounter = 0 Then

            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 300, 30)

        Else

            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 300, 30)

        End If

    End Sub

    Public Sub menuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem5a.Click

        ' Toggles the GIFs: from 0 it loads the alternate with fw2 and sets 1; from 1 it reloads
        ' the original with fw1 and resets to 0. A new Bitmap is built on each click, so a missing
        ' file throws here.
        If viewcounter = 0 Then

            animCtl.Bitmap = New Bitmap(strAppDir & _
               "/floor_crunches_on_new2_sb.gif")

            'Once open display the animation in the middle of the screen
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 300, 30)

            viewcounter = viewcounter + 1
        Else


            animCtl.Bitmap = New Bitmap(strAppDir & _
             "/floor_crunches_on_new_sb.gif")

            'Once open display the animation in the middle of the screen
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 300, 30)
            viewcounter = 0
        End If
    End Sub
 

    Private Sub menuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem10a.Click

        ' Pages are stacked panels, so bringing one forward covers the rest without removing them.
        Panel_purpose_p1.BringToFront()

    End Sub

    Private Sub menuItem7_Click(ByVal sender As System.Object,
                                ByVal e As System.EventArgs) Handles menuItem7a.Click

        equipmnent_variations.BringToFront()
       
    End Sub

    Private Sub menuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem8a.Click

        start_position_p1.BringToFront()

    End Sub

    Private Sub menuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem9a.Click

        performance_p1.BringToFront()

    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim x As Integer
        x = 1

    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Hide keeps the form instance rather than disposing it, so it can be shown again.
        Me.Hide()
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 300, 30)

    End Sub

    Private Sub Form_demo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    ' Uses fw1 because viewcounter starts at 0 and the constructor loaded the original GIF.
    animCtl.Location = New Point(5, 15)
    animCtl.StartAnimation(fw1, 300, 30)


    End Sub

    ''' <summary>
    ''' Picture boxes work as page arrows; a panel can be reached from more than one, as
    ''' performance_p2 is from PictureBox5 and PictureBox2.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        performance_p2.BringToFront()
    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        performance_p3.BringToFront()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        start_position_p2.BringToFront()
    End Sub

    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        start_position_p1.BringToFront()
    End Sub


    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        performance_p1.BringToFront()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        performance_p2.BringToFront()
    End Sub

 
End Class
