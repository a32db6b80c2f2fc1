' Shows an animated exercise demonstration with menu controls for play, pause, slower and view
' switching, plus text panels that can be brought to the front. The constructor creates one
' AnimateCtl, loads the first GIF from the application folder and adds the control to the form,
' and Load starts it. viewcounter records which of two GIFs is loaded, and both the play and
' view-switch handlers read it to choose fw1 or fw2.
Option Strict Off
Option Explicit On
Imports System.IO
Partial Public Class Cable_Crossovers

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        animCtl = New AnimateCtl()
        ' strAppDir is already set here because VB runs field initializers after MyBase.New; the
        ' Bitmap constructor throws if the GIF is missing.
        animCtl.Bitmap = New System.Drawing.Bitmap(strAppDir + "/" + "cable_crossovers_on_sb.gif")

        Me.Controls.Add(animCtl)

    End Sub

    Private animCtl As AnimateCtl
    Dim delay2 As Integer = 300
    ''' <summary>
    ''' fw1 and fw2 are the first StartAnimation argument for the first and second GIF respectively.
    ''' </summary>
    Dim fw1 As Integer = 235
    Dim fw2 As Integer = 235

    ''' <summary>
    ''' 0 while the first GIF is loaded and 1 after menuItem5 switches to the second; it never
    ''' exceeds 1.
    ''' </summary>
    Dim viewcounter As Integer = 0
    Dim formDisplayCounter As Integer = 0
    ''' <summary>
    ''' Folder of the assembly's first module, so the GIFs are found beside the executable whatever
    ''' the current directory is.
    ''' </summary>
    Dim strAppDir As String = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)

    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
        'pause

        Me.animCtl.StopAnimation()
    End Sub

    Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        'slower
        Me.animCtl.slowAnimation()
    End Sub


    ''' <summary>
    ''' Restarts the loaded GIF without swapping it: view 0 pairs with fw1 and view 1 with fw2, as
    ''' menuItem5 does.
    ''' </summary>
    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem1a.Click
        'play

        If viewcounter = 0 Then
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 300, 30)

        Else
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 300, 30)

        End If
    End Sub

    Public Sub menuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem5a.Click

        ' From 0 it loads the second GIF, plays it with fw2 and sets 1; from 1 it reloads the
        ' first with fw1 and resets to 0, so repeated clicks alternate.
        If viewcounter = 0 Then

            Me.animCtl.Bitmap = New System.Drawing.Bitmap(strAppDir + "/" + "cable_crossovers_on2_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 300, 30)
            viewcounter = viewcounter + 1
        Else
            Me.animCtl.Bitmap = New System.Drawing.Bitmap(strAppDir + "/" + "cable_crossovers_on_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 300, 30)
            viewcounter = 0
        End If

    End Sub

    Private Sub menuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem10a.Click
        Me.Panel_purpose_p1.BringToFront()
    End Sub

    Private Sub menuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem7a.Click
        Me.equipmnent_variations.BringToFront()
    End Sub

    Private Sub menuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem8a.Click
        Me.start_position_p1.BringToFront()
    End Sub


    Private Sub menuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem9a.Click
        Me.performance_p1.BringToFront()
    End Sub


    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim v As Integer = 1
    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Hide keeps the form, its panels and viewcounter rather than disposing them.
        Me.Hide()
    End Sub
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 300, 30)
    End Sub

    ''' <summary>
    ''' Starts the constructor's GIF with fw1, matching viewcounter's initial 0.
    ''' </summary>
    Private Sub Form_demo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 300, 30)
    End Sub

    ''' <summary>
    ''' The picture boxes page between each section's p1 and p2 panels, and BringToFront decides
    ''' which of the overlapping panels is visible.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Me.start_position_p2.BringToFront()
    End Sub

    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        Me.start_position_p1.BringToFront()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Me.Panel_purpose_p2.BringToFront()
    End Sub

    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        Me.Panel_purpose_p1.BringToFront()
    End Sub

    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        Me.performance_p2.BringToFront()
    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        Me.performance_p1.BringToFront()
    End Sub

End Class
