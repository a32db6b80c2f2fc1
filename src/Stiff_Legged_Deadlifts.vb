' Shows an animated exercise demonstration on a form, together with info panels that menu items
' and picture boxes bring to the front. The constructor loads the first GIF into an AnimateCtl,
' and the Load handler starts it playing. Menu handlers stop it, slow it, restart it, or swap
' between two GIFs. viewcounter records which GIF is loaded, so a restart passes the width value
' that belongs to that GIF. Every restart first resets the control to point (5, 15).
Imports System.Data.SqlServerCe

Public Class Stiff_Legged_Deadlifts
    Inherits Form

    ''' <summary>
    ''' Created in the constructor, so every handler can assume it exists and already holds a
    ''' bitmap.
    ''' </summary>
    Dim animCtl As AnimateCtl
    Dim delay2 As Integer = 400
    Dim fw1 As Integer = 235
    Dim fw2 As Integer = 235
    Dim viewcounter As Integer = 0
    Dim formDisplayCounter As Integer = 0
    ''' <summary>
    ''' Field initializers run before the body of New, so this path is ready when the constructor
    ''' loads the first GIF. It is the directory of the running assembly's first module, and the GIF
    ''' names are appended to it with "/".
    ''' </summary>
    Dim strAppDir As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().GetModules()(0).FullyQualifiedName)

    Sub New()
        InitializeComponent()
        animCtl = New AnimateCtl
        animCtl.Bitmap = New Bitmap(strAppDir & "/barbell_deadlifts_on_new_sb.gif")
        Me.Controls.Add(animCtl)
    End Sub

    Private Sub menuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
        animCtl.StopAnimation()
    End Sub

    Private Sub menuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        animCtl.slowAnimation()
    End Sub

    ''' <summary>
    ''' Restarts without changing the bitmap. fw1 goes with the original GIF and fw2 with the
    ''' swapped one; both are 235 as written, so the first argument is the same either way.
    ''' </summary>
    Private Sub menuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem1a.Click
        If viewcounter = 0 Then
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 400, 30)
        Else
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 400, 30)
        End If
    End Sub

    ''' <summary>
    ''' Toggles the GIF. From 0 it loads the "new2" file, plays it with fw2 and sets viewcounter to
    ''' 1. The next click reloads the original, plays it with fw1 and resets to 0, so viewcounter
    ''' only ever holds 0 or 1.
    ''' </summary>
    Public Sub menuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem5a.Click


        If viewcounter = 0 Then
            animCtl.Bitmap = New Bitmap(strAppDir & "/barbell_deadlifts_on_new2_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 400, 30)
            viewcounter = viewcounter + 1
        Else
            animCtl.Bitmap = New Bitmap(strAppDir & "/barbell_deadlifts_on_new_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 400, 30)
            viewcounter = 0
        End If



    End Sub


    ''' <summary>
    ''' Each info panel is shown by raising it above its siblings in the z-order, not by toggling
    ''' visibility.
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

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim k As Integer = 1
    End Sub
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Hide keeps the form, its state and its animation control alive, so showing it again does
        ' not rebuild them.
        Me.Hide()
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 400, 30)
    End Sub
    Private Sub Form_demo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 400, 30)
    End Sub

    ''' <summary>
    ''' Picture boxes 3/4 and 5/6 page forward and back between the p1 and p2 panels of the same
    ''' topic.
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
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        start_position_p1.BringToFront()
    End Sub


    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Panel_purpose_p1.BringToFront()
    End Sub

End Class
