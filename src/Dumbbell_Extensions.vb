' Plays an animated exercise image in an AnimateCtl and switches which information panel is in
' front. The constructor loads the first bitmap from the program's folder and adds the control to
' the form, and Load then starts it. The viewcounter field picks one of two bitmaps and its
' matching fw value. menuItem5 toggles between the two views, while menuItem1 only restarts the
' current one. Menu items and picture boxes show a panel by bringing it to the front, and some
' picture boxes page between first and second pages.
Imports System
Imports System.Reflection
Imports System.Timers
Imports System.Data.SqlServerCe
Imports System.Drawing
Imports System.ComponentModel
Imports System.Data.Common
Imports System.Windows.Forms

Partial Public Class Dumbbell_Extensions : Inherits System.Windows.Forms.Form
	Dim animCtl As AnimateCtl
	  Dim delay2 As Integer = 400
  	Dim fw1 As Integer = 235
    Dim fw2 As Integer = 235
  ''' <summary>
  ''' Only ever 0 or 1; 0 means the first bitmap and fw1 are active, 1 means the second bitmap and
  ''' fw2.
  ''' </summary>
  Dim viewcounter As Integer = 0
  Dim formDisplayCounter As Integer = 0
  ''' <summary>
  ''' Resolves to the folder of the executing assembly's first module, so the gif paths are built
  ''' from the program's location, not the working directory.
  ''' </summary>
  Dim strAppDir As String = _
  System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)

    Public Sub New()
        MyBase.New()

        '
        ' The Me.InitializeComponent call is required for Windows Forms designer support.
        '
        Me.InitializeComponent()

        ' The control must exist before Load runs, because Load calls StartAnimation on it; adding
        ' it to Controls is what makes it show on the form.
        Me.animCtl = New AnimateCtl()
        animCtl.Bitmap = New Bitmap(strAppDir & "/dumbbell_extensions_on_new_sb.gif")
        Me.Controls.Add(animCtl)

    End Sub

    Private Sub menuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
        animCtl.StopAnimation()
    End Sub

    Private Sub menuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        animCtl.slowAnimation()
    End Sub

    Private Sub menuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem1a.Click
        ' Both branches use the same location and differ only in the fw value, which matches
        ' whichever bitmap menuItem5 last loaded.
        If viewcounter = 0 Then
            animCtl.Location = New Point(5, 15)

            animCtl.StartAnimation(fw1, 400, 30)
        Else
            animCtl.Location = New Point(5, 15)

            animCtl.StartAnimation(fw2, 400, 30)
        End If
    End Sub

    Public Sub menuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem5a.Click
        If viewcounter = 0 Then
            ' From 0 this loads the second bitmap and sets the counter to 1; the next click
            ' reloads the first and resets it to 0, so clicks alternate.
            animCtl.Bitmap = New Bitmap(strAppDir & "/dumbbell_extensions_on_new2_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 400, 30)
            viewcounter = viewcounter + 1
        Else
            animCtl.Bitmap = New Bitmap(strAppDir & "/dumbbell_extensions_on_new_sb.gif")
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
        Dim icm As Integer = 1
    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox1.Click
        ' Hide leaves this form instance alive instead of closing or disposing it.
        Me.Hide()
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        animCtl.Location = New Point(5, 15)

        animCtl.StartAnimation(fw1, 400, 30)

    End Sub

    Private Sub Form_demo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Display the animated image

        animCtl.Location = New Point(5, 15)

        ' fw1 fits here because viewcounter starts at 0 and the constructor loaded the first
        ' bitmap.
        animCtl.StartAnimation(fw1, 400, 30)

    End Sub

  Private Sub PictureBox5_Clicked(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox5.Click

    ' PictureBox5 and PictureBox6 flip between the two performance pages, and PictureBox3 and
    ' PictureBox7 do the same for the start position pages.
    performance_p2.BringToFront()
  End Sub
  Private Sub PictureBox6_Clicked(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox6.Click
    performance_p1.BringToFront()
  End Sub

  Private Sub PictureBox3_Clicked(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox3.Click
    start_position_p2.BringToFront()
  End Sub

  Private Sub PictureBox7_Clicked(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox7.Click
    start_position_p1.BringToFront()
  End Sub

End Class
