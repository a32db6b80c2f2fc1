' Plays an animated exercise demonstration and lets the user switch between two animation views
' and several text panels. The constructor loads the first GIF from the application folder into an
' AnimateCtl and adds it to the form, and Load then starts it. Menu handlers stop, slow or restart
' the animation, and viewcounter decides which image and frame width apply. Other menu and
' picture-box clicks bring one panel to the front, and PictureBox1 hides the form.
Option Strict On
Option Explicit On 

Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.IO

Public Class Reverse_Grip_Barbell_Rows
    Inherits System.Windows.Forms.Form

    Dim mainMenu1 As MainMenu
    Dim animCtl As AnimateCtl
    Dim delay2 As Int32 = 400
    Dim fw1 As Int32 = 235
    Dim fw2 As Int32 = 235
    ''' <summary>
    ''' Holds 0 while the first image is shown and 1 after menuItem5 switches to the second;
    ''' menuItem5 toggles it between these two values.
    ''' </summary>
    Dim viewcounter As Int32 = 0
    Dim formDisplayCounter As Int32 = 0
    ''' <summary>
    ''' Folder of the executing assembly's first module, used as the base for every GIF path below.
    ''' </summary>
    Private strAppDir As String = _
System.IO.Path.GetDirectoryName( _
System.Reflection.Assembly.GetExecutingAssembly().GetModules()(0).FullyQualifiedName)

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        animCtl = New AnimateCtl
        ' The GIF must be in strAppDir when the form is built, because the Bitmap is created here
        ' in the constructor.
        animCtl.Bitmap = New Bitmap(strAppDir & "/reversegrip_barbell_rows_new_sb.gif")
        Me.Controls.Add(animCtl)

    End Sub

    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem3a.Click

        animCtl.StopAnimation()
    End Sub

    Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        animCtl.slowAnimation()
    End Sub

    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem1a.Click
        ' Restarting keeps the current view: 0 uses fw1, and any other value uses fw2, matching
        ' the image menuItem5 last loaded. Both widths are 235, so the branches differ only if one
        ' of them is changed.
        If viewcounter = 0 Then
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 400, 30)
        Else
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 400, 30)
        End If
    End Sub

    Public Sub menuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem5a.Click
        ' From 0, this loads the second GIF, starts it with fw2 and sets viewcounter to 1. From 1,
        ' it reloads the first GIF with fw1 and resets viewcounter to 0.
        If viewcounter = 0 Then
            animCtl.Bitmap = New Bitmap(strAppDir & "/reversegrip_barbell_rows_new2_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 400, 30)
            viewcounter = viewcounter + 1
        Else
            animCtl.Bitmap = New Bitmap(strAppDir & "/reversegrip_barbell_rows_new_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 400, 30)
            viewcounter = 0
        End If

    End Sub

    Private Sub menuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem10a.Click
        ' Each panel handler brings one panel to the front over the others that share the same
        ' area.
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
        Dim value As Int32 = 1
    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Hide keeps the form instance, so its animation control and viewcounter persist if the
        ' form is shown again.
        Me.Hide()
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 400, 30)
    End Sub

    ''' <summary>
    ''' Starts the first view with the same position and arguments that menuItem1 uses while
    ''' viewcounter is 0.
    ''' </summary>
    Private Sub Form_demo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 400, 30)
    End Sub

    ''' <summary>
    ''' PictureBox5 and PictureBox6 page between the performance panels, while PictureBox3,
    ''' PictureBox4, PictureBox7 and PictureBox2 move among the start position pages.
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
    Private Sub PictureBox7_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        start_position_p1.BringToFront()
    End Sub

    Private Sub PictureBox4_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        start_position_p3.BringToFront()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        start_position_p2.BringToFront()
    End Sub
End Class
