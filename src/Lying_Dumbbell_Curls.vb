' Shows a looping exercise animation on a form, beside text panels that menu items and picture
' boxes raise to the front. The constructor builds an AnimateCtl with the first GIF from the
' assembly's directory, and the Load handler starts it at point (5, 15). viewcounter records which
' of two GIFs is loaded. menuItem5 swaps the bitmap and flips viewcounter between 0 and 1, and
' menuItem1 restarts play with the fw field that matches that state.
Imports System.ComponentModel

Public Class Lying_Dumbbell_Curls

    Private animCtl As AnimateCtl
    Dim delay2 As Integer = 300
    Dim fw1 As Integer = 235
    Dim fw2 As Integer = 235
    Dim viewcounter As Integer = 0
    Dim formDisplayCounter As Integer = 0
    ''' <summary>
    ''' Directory of the running assembly's first module. Both GIF paths are joined to it with a
    ''' forward slash, so the images must sit beside the executable.
    ''' </summary>
    Dim strAppDir As String = IO.Path.GetDirectoryName( _
    System.Reflection.Assembly.GetExecutingAssembly _
    ().GetModules()(0).FullyQualifiedName)

    Public Sub New()
        MyBase.New()

        ' This call is required by the Win Form Designer.
        InitializeComponent()
        ' Created after InitializeComponent, so it is added after the designer's controls. Its
        ' bitmap is set here because Form_demo_Load starts playback without loading one.
        animCtl = New AnimateCtl()
        animCtl.Bitmap = New Bitmap(strAppDir & "/lying_dumbbell_curls_on_sb.gif")
        Me.Controls.Add(animCtl)
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    'Pause play
    Private Sub menuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem3a.Click

        animCtl.StopAnimation()
    End Sub

    'Slow down play
    Private Sub menuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        animCtl.slowAnimation()
    End Sub


    Private Sub menuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem1a.Click
        ' Replays whichever GIF menuItem5 last chose: 0 means the first GIF with fw1, and 1 means
        ' the second with fw2. Both fields hold 235, so the arguments match in either branch.
        If viewcounter = 0 Then
            animCtl.Location = New System.Drawing.Point(5, 15)
            animCtl.StartAnimation(fw1, 300, 30)
        Else
            animCtl.Location = New System.Drawing.Point(5, 15)
            animCtl.StartAnimation(fw2, 300, 30)

        End If

    End Sub
    Public Sub menuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem5a.Click

        ' Toggles the GIF. From 0 it loads the second GIF and sets viewcounter to 1; from 1 it
        ' reloads the first and resets it to 0. Each press builds a new Bitmap from disk, so a
        ' missing file throws here.
        If viewcounter = 0 Then
            animCtl.Bitmap = New Bitmap(strAppDir & "/lying_dumbbell_curls_on2_sb.gif")
            animCtl.Location = New System.Drawing.Point(5, 15)
            animCtl.StartAnimation(fw2, 300, 30)
            viewcounter += 1
        Else
            animCtl.Bitmap = New Bitmap(strAppDir & "/lying_dumbbell_curls_on_sb.gif")
            animCtl.Location = New System.Drawing.Point(5, 15)
            animCtl.StartAnimation(fw1, 300, 30)
            viewcounter = 0
        End If

    End Sub

    ''' <summary>
    ''' Each section is shown by raising its panel above the others in z-order. Hidden panels stay
    ''' loaded.
    ''' </summary>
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

    Private Sub MenuItem11_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim dummy As Integer = 1

    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Hide, unlike Close, keeps this instance, its running animation and its viewcounter state
        ' for the next Show.
        Me.Hide()

    End Sub

    Private Sub Button1_Click_1(ByVal sender As Object, ByVal e As System.EventArgs)
        animCtl.Location = New System.Drawing.Point(5, 15)
        animCtl.StartAnimation(fw1, 300, 30)
    End Sub

    Private Sub Form_demo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        animCtl.Location = New System.Drawing.Point(5, 15)
        animCtl.StartAnimation(fw1, 300, 30)
    End Sub

    ''' <summary>
    ''' PictureBox5 and PictureBox6 page the performance text forward to p2 and back to p1.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        performance_p2.BringToFront()
    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        performance_p1.BringToFront()
    End Sub

    ''' <summary>
    ''' PictureBox3 and PictureBox4 page the start position text between p2 and p1 in the same way.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        start_position_p2.BringToFront()
    End Sub

    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        start_position_p1.BringToFront()
    End Sub

End Class
