' Plays an exercise animation on a form through an AnimateCtl control and shows overlapping
' information panels on request. The constructor creates the control, loads the first GIF from the
' program's folder and adds it to the form, and the Load handler then starts it. viewcounter
' records which of the two GIFs is loaded, so the replay and toggle handlers pass the matching
' value, fw1 or fw2. The other menu items and picture boxes only change which panel is on top, and
' one picture box hides the form.
Imports System.IO

Public Class Hammer_Curls

    Dim delay2 As Integer = 300
    Dim fw1 As Integer = 125
    Dim fw2 As Integer = 125

    Dim viewcounter As Integer = 0
    Dim formDisplayCounter As Integer = 0

    ''' <summary>
    ''' Directory of the executing assembly's first module, so GIFs are found beside the program
    ''' whatever the working directory is.
    ''' </summary>
    Dim strAppDir As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)
    Dim animCtl As AnimateCtl

    Public Sub New()
        InitializeComponent()

        '//---------------------------------------
        '// create control animCtl for animation
        '//---------------------------------------
        animCtl = New AnimateCtl
        ' Created in the constructor so the Load handler and every menu handler already have a
        ' control with a bitmap to work on.
        animCtl.Bitmap = New Bitmap(strAppDir & "/dumbell_hammercurls_on_new_sb.gif")
        Me.Controls.Add(animCtl)
    End Sub

    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
        '// stop the animation
        animCtl.StopAnimation()

    End Sub

    Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        '//slower animation
        animCtl.slowAnimation()
    End Sub

    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem1a.Click
        ' viewcounter 0 means the first GIF is loaded, so replay uses fw1; otherwise fw2. Both are
        ' 125 here, so the calls currently match.
        If viewcounter = 0 Then

            animCtl.Location = New Point(58, 15)
            animCtl.StartAnimation(fw1, 400, 30)
        Else

            animCtl.Location = New Point(58, 15)
            animCtl.StartAnimation(fw2, 400, 30)

        End If


    End Sub

    Public Sub menuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem5a.Click

        ' Toggle: from 0 it loads the second GIF and sets viewcounter to 1; from 1 it loads the
        ' first GIF and resets it to 0, so it never holds other values.
        If viewcounter = 0 Then

            animCtl.Bitmap = New Bitmap(strAppDir & "/dumbell_hammercurls_on_new2_sb.gif")
            animCtl.Location = New Point(58, 15)
            animCtl.StartAnimation(fw2, 400, 30)
            viewcounter = viewcounter + 1
        Else
            animCtl.Bitmap = New Bitmap(strAppDir & "/dumbell_hammercurls_on_new_sb.gif")
            animCtl.Location = New Point(58, 15)
            animCtl.StartAnimation(fw1, 400, 30)
            viewcounter = 0
        End If

    End Sub

    Private Sub menuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem10a.Click
        ' The panels overlap, so bringing one to the front is what shows it.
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
        Dim foo As Integer = 1
    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Hide keeps the form object and its animation state for later display.
        Me.Hide()
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        animCtl.Location = New Point(58, 15)
        animCtl.StartAnimation(fw1, 400, 30)

    End Sub

    Private Sub Form_demo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        animCtl.Location = New Point(58, 15)
        animCtl.StartAnimation(fw1, 400, 30)


    End Sub

    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        ' PictureBox5 and PictureBox6 switch between the two performance pages.
        performance_p2.BringToFront()
    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        performance_p1.BringToFront()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        ' PictureBox3 and PictureBox7 switch between the two start-position pages.
        start_position_p2.BringToFront()
    End Sub

    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        start_position_p1.BringToFront()
    End Sub
End Class
