' Shows an animation from a GIF strip in an AnimateCtl and lets menu items and picture boxes
' switch which overlapping panel is in front. The constructor loads the first strip from the
' program's folder and adds the control, and the Load handler starts it. menuItem5 swaps between
' two strips, changing the bitmap, the frame width and viewcounter together. menuItem1 restarts
' with the width that viewcounter selects, and the stop and slow items act on the same control.
Imports System.IO
Imports System.Reflection
Public Class T_Bar_Rows
    ' These are member variables.  
    Dim animCtl As AnimateCtl            ' The Animation control that manages all animated objects
    Dim delay2 As Integer = 300
    ' One frame width value works for the maximized form and one for 1/2 the size
    Dim fw1 As Integer = 235               ' frame width for full width
    Dim fw2 As Integer = 235               'frame width for half size

    ''' <summary>
    ''' Holds only 0 or 1: menuItem5 sets it to 1 when it is 0 and back to 0 otherwise, and
    ''' menuItem1 reads it to choose fw1 or fw2.
    ''' </summary>
    Dim viewcounter As Integer = 0        ' SBV or SBH
    Dim formDisplayCounter As Integer = 0
    ''' <summary>
    ''' Bitmaps are loaded from the executing module's folder, so they are found whatever the
    ''' current working directory is.
    ''' </summary>
    Dim strAppDir As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)

    Public Sub New()
        InitializeComponent()
        ' Create the animation control and add it to the form
        animCtl = New AnimateCtl()
        ' The Bitmap constructor throws if the file is missing, so the form cannot be created
        ' without this GIF.
        animCtl.Bitmap = New Bitmap(strAppDir & "/t_bar_rows_on_sb.gif")


        Me.Controls.Add(animCtl)
    End Sub
    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
        animCtl.StopAnimation()

    End Sub
    Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        animCtl.slowAnimation()
    End Sub
    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem1a.Click
        ' Set up the animCtl object in the form 
        If viewcounter = 0 Then 'SBV sBH
            animCtl.Location = New Point(5, 15)
            ' Because fw1 and fw2 are both 235, either branch currently passes the same frame
            ' width.
            animCtl.StartAnimation(fw1, 300, 30)
        Else 'SBV 
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 300, 30)
        End If



    End Sub
    Sub menuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem5a.Click
        ' Each branch replaces the bitmap before restarting, so the width goes with the new strip.
        ' From 0 it loads the on2 strip with fw2 and sets the counter to 1. The next click loads
        ' the first strip with fw1 and sets it back to 0.
        If viewcounter = 0 Then
            animCtl.Bitmap = New Bitmap(strAppDir & "/t_bar_rows_on2_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 300, 30)
            viewcounter += 1 ' sbh

        Else
            animCtl.Bitmap = New Bitmap(strAppDir & "/t_bar_rows_on_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 300, 30)
            viewcounter = 0 ' sbv

        End If
    End Sub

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
        Dim n As Integer = 1


    End Sub

    ''' <summary>
    ''' Hide leaves the form and its animation control undisposed, so the form can be shown again.
    ''' </summary>
    Private Sub PictureBox1_Clicked(sender As Object, e As EventArgs) Handles PictureBox1.Click
        Me.Hide()
    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs)
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 300, 30)
    End Sub

    Private Sub Form_demo_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Load runs after the constructor has assigned the first strip, so animation begins with
        ' fw1 when the form first appears.
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 300, 30)
    End Sub

    ''' <summary>
    ''' The panels overlap, and BringToFront only changes their z-order, so whichever panel was
    ''' brought forward last is the one visible.
    ''' </summary>
    Private Sub PictureBox5_Clicked(sender As Object, e As EventArgs) Handles PictureBox5.Click
        performance_p2.BringToFront()
    End Sub

    Private Sub PictureBox6_Clicked(sender As Object, e As EventArgs) Handles PictureBox6.Click
        performance_p1.BringToFront()
    End Sub

    ''' <summary>
    ''' PictureBox2 and PictureBox3 both bring start_position_p2 forward.
    ''' </summary>
    Private Sub PictureBox3_Clicked(sender As Object, e As EventArgs) Handles PictureBox3.Click
        start_position_p2.BringToFront()
    End Sub

    Private Sub PictureBox7_Clicked(sender As Object, e As EventArgs) Handles PictureBox7.Click
        start_position_p1.BringToFront()
    End Sub

    Private Sub PictureBox2_Clicked(sender As Object, e As EventArgs) Handles PictureBox2.Click
        start_position_p2.BringToFront()
    End Sub

    Private Sub PictureBox4_Clicked(sender As Object, e As EventArgs) Handles PictureBox4.Click
        start_position_p3.BringToFront()
    End Sub
End Class
