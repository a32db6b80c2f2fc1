' A Windows Forms screen plays an animation from GIF files kept beside the program and lets menu
' items and picture boxes switch which information panel is on top. The constructor builds the
' AnimateCtl and loads the first GIF, and Load starts it playing. The menu handlers pause, slow,
' replay or swap between two GIFs, and viewcounter records which GIF is loaded so that Play
' restarts with the matching width value. Panels are shown by bringing them in front of their
' siblings.
Imports System.Reflection
Imports PWW2006.AnimateCtl
Public Class Leg_Extensions
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' The control is added after InitializeComponent, so it joins Controls after the
        ' designer's controls. strAppDir is a field initializer, which runs before this
        ' constructor body, so the path is ready here.
        animCtl = New AnimateCtl
        animCtl.Bitmap = New Bitmap(strAppDir & "/" & "leg_extensions_on_new_sb.gif")
        Me.Controls.Add(animCtl)
    End Sub

    ' animation code is below
    ' this code taken from the tool Animate Demo

    Private animCtl As AnimateCtl
    Dim delay2 As Integer = 400
    Dim fw1 As Integer = 235
    Dim fw2 As Integer = 235
    ''' <summary>
    ''' This is 0 while the first GIF is loaded and 1 after the swap to the second GIF. Only
    ''' menuItem5_Click changes it.
    ''' </summary>
    Dim viewcounter As Integer = 0
    Dim formDisplayCounter As Integer = 0

    ''' <summary>
    ''' This is the folder of the executing assembly's first module. Every Bitmap path is built from
    ''' it, so the GIFs must sit in the same folder as the executable.
    ''' </summary>
    Private strAppDir As String = System.IO.Path.GetDirectoryName([Assembly].GetExecutingAssembly.GetModules()(0).FullyQualifiedName)

    ' end animation code

    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem3a.Click

        ' PAUSE
        animCtl.StopAnimation()
    End Sub

    Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem4a.Click

        animCtl.slowAnimation()

    End Sub

    ''' <summary>
    ''' Play does not reload the bitmap. It chooses fw1 or fw2 from viewcounter, so the value
    ''' matches whichever GIF menuItem5_Click last loaded. Both fields are 235, so the two branches
    ''' currently pass the same arguments.
    ''' </summary>
    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem1a.Click
        ' play button clicked
        If viewcounter = 0 Then
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 400, 30)
        Else
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 400, 30)
        End If
    End Sub

    ''' <summary>
    ''' Each click loads the other GIF and flips viewcounter. For example, 0 loads the second GIF
    ''' and sets 1, and the next click reloads the first GIF and resets to 0.
    ''' </summary>
    Public Sub menuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem5a.Click
        If viewcounter = 0 Then
            animCtl.Bitmap = New Bitmap(strAppDir & "/" & "leg_extensions_on_new2_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 400, 30)
            viewcounter += 1
        Else
            animCtl.Bitmap = New Bitmap(strAppDir & "/" & "leg_extensions_on_new_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 400, 30)
            viewcounter = 0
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
        Dim x As Integer = 1
    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Me.Hide()
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 400, 30)
    End Sub

    ''' <summary>
    ''' The animation starts as soon as the form loads, using the first GIF that the constructor
    ''' set.
    ''' </summary>
    Private Sub Form_demo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 400, 30)
    End Sub
    ''' <summary>
    ''' PictureBox5 and PictureBox6 page between the two performance panels. PictureBox3 and
    ''' PictureBox7 do the same for the start-position panels.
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
