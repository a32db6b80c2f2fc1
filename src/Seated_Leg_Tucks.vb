' Plays an exercise demonstration GIF in an animation control on the form, and lets menu items and
' picture boxes stop, slow, restart or swap the clip and bring information panels to the front.
' The constructor loads the first GIF from the executable's folder, and the Load handler starts
' it. The handlers share a 0/1 view flag that records which of the two GIFs is loaded, so each
' restart passes the matching fw value.
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.IO


Partial Public Class Seated_Leg_Tucks
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Created and added to Controls in the constructor; every animation handler assumes it already
    ''' exists.
    ''' </summary>
    Private animCtl As AnimateCtl

    ''' <summary>
    ''' strAppDir is declared below, but as a field initializer it is assigned before this body
    ''' runs, so the GIF path is complete here. If the file is missing, the Bitmap constructor
    ''' throws and the form cannot be created.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        'create an instance of the animation control 
        animCtl = New AnimateCtl

        'set the bitmap to be animated 
        animCtl.Bitmap = New Bitmap(strAppDir & "/seated_leg_tucks_on_sb.gif")

        ' Add any initialization after the InitializeComponent() call

        'add the animation control to the Form's Controls collection 
        Me.Controls.Add(animCtl)

    End Sub

#End Region
    Dim delay2 As Integer = 300
    Dim fw1 As Integer = 235
    Dim fw2 As Integer = 235
    ''' <summary>
    ''' 0 while seated_leg_tucks_on_sb.gif is loaded, 1 while seated_leg_tucks_on2_sb.gif is; only
    ''' menuItem5_Click changes it.
    ''' </summary>
    Dim viewcounter As Integer = 0
    Dim formDisplayCounter As Integer = 0
    ''' <summary>
    ''' Folder of the running assembly's first module, so the GIFs are looked up beside the
    ''' executable rather than in the current directory.
    ''' </summary>
    Dim strAppDir As String = System.IO.Path.GetDirectoryName([System].Reflection.Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)

    Private Sub menuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
        animCtl.StopAnimation()
    End Sub

    Private Sub menuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        animCtl.slowAnimation()
    End Sub

    Private Sub menuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem1a.Click
        ' Restarts the current clip; since fw1 and fw2 are both 235, the two branches now pass
        ' identical arguments.
        If viewcounter = 0 Then
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, delay2, 30)
        Else
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, delay2, 30)
        End If
    End Sub

    ''' <summary>
    ''' Toggles between the two GIFs. From 0 it loads the on2 clip, starts it with fw2 and sets the
    ''' flag to 1. From 1 it reloads the first clip with fw1 and resets the flag to 0.
    ''' </summary>
    Public Sub menuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem5a.Click
        If viewcounter = 0 Then
            animCtl.Bitmap = New Bitmap(strAppDir & "/seated_leg_tucks_on2_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, delay2, 30)
            viewcounter = viewcounter + 1
        Else
            animCtl.Bitmap = New Bitmap(strAppDir & "/seated_leg_tucks_on_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, delay2, 30)
            viewcounter = 0
        End If
    End Sub

    ''' <summary>
    ''' Each of these handlers raises one panel above its siblings by z-order; no panel is hidden.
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

    Private Sub MenuItem11_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim count As Integer
        count = 1

    End Sub


    ''' <summary>
    ''' Hide keeps the form and its animation control alive, so the form can be shown again.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Me.Hide()
    End Sub

    Private Sub Button1_Click_1(ByVal sender As Object, ByVal e As System.EventArgs)
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, delay2, 30)
    End Sub

    ''' <summary>
    ''' Starts the first clip when the form loads, which matches viewcounter's initial value of 0.
    ''' </summary>
    Private Sub Form_demo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        animCtl.Location = New Point(5, 15)

        animCtl.StartAnimation(fw1, delay2, 30)
    End Sub

    ''' <summary>
    ''' PictureBox3/7 and PictureBox5/6 page between the p1 and p2 panels of the start-position and
    ''' performance sections.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        start_position_p2.BringToFront()
    End Sub

    Private Sub PictureBox7_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        start_position_p1.BringToFront()
    End Sub

    Private Sub PictureBox5_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        performance_p2.BringToFront()
    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        performance_p1.BringToFront()
    End Sub
End Class
