Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Data.SqlServerCe
Imports System.Resources
Imports System.Reflection


Public Class Leg_Press
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ' The custom control that draws and animates the gif.
    Private animCtl As AnimateCtl
    Dim delay2 As Integer = 300         ' Animation delay value.
    Dim fw1 As Integer = 235            ' Fixed width for the front view.
    Dim fw2 As Integer = 235            ' Fixed width for the side view.
    Dim viewcounter As Integer = 0      ' Counter to decide which view to show. The front view is the default.
    Dim formDisplayCounter As Integer = 0 ' Counter for form display initialization.
    Dim strAppDir As String = System.IO.Path.GetDirectoryName(Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)


    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        animCtl = New AnimateCtl()
        ' The gif is read from the folder of the executing assembly's first module, so the file
        ' must sit beside the executable. The bitmap is set here so Load has something to animate.
        animCtl.Bitmap = New Bitmap(strAppDir + "/leg_press_on_new_sb.gif")
        Controls.Add(animCtl)

    End Sub

#End Region

    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
        animCtl.StopAnimation()
    End Sub

    Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        animCtl.slowAnimation()  ' slows the animation down.
    End Sub


    ''' <summary>
    ''' PLAY does not reload a bitmap. It restarts whichever gif the last view change or the
    ''' constructor loaded, so it relies on viewcounter matching that gif.
    ''' </summary>
    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem1a.Click
        If viewcounter = 0 Then
            animCtl.Location = New System.Drawing.Point(5, 15)
            animCtl.StartAnimation(fw1, 300, 30)  ' Start the front view animation with a fw1 width, delay of 300, defaultSpeed of 30.

        Else
            animCtl.Location = New System.Drawing.Point(5, 15)
            animCtl.StartAnimation(fw2, 300, 30)  ' Start the side view animation with a fw2 width, delay of 300, defaultSpeed of 30.
        End If
    End Sub

    ''' <summary>
    ''' Toggles between the two views. The bitmap must be replaced before StartAnimation so the new
    ''' gif plays, and viewcounter is changed last so PLAY later picks the matching width.
    ''' </summary>
    Sub menuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem5a.Click
        If viewcounter = 0 Then
            animCtl.Bitmap = New Bitmap(strAppDir + "/leg_press_on_new2_sb.gif")
            animCtl.Location = New System.Drawing.Point(5, 15)
            animCtl.StartAnimation(fw2, 300, 30)  ' Start the side view animation with a fw2 width, delay of 300, defaultSpeed of 30.
            ' viewcounter only ever holds 0 or 1, because the other branch resets it to 0.
            viewcounter += 1
        Else
            animCtl.Bitmap = New Bitmap(strAppDir + "/leg_press_on_new_sb.gif")
            animCtl.Location = New System.Drawing.Point(5, 15)
            animCtl.StartAnimation(fw1, 300, 30)  ' Start the front view animation with a fw1 width, delay of 300, defaultSpeed of 30.
            viewcounter = 0
        End If
    End Sub

    Private Sub menuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem10a.Click
        ' All page panels share the same location and size (8,144, 232x144). Only the panel at the
        ' front of the z-order is visible.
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
        Dim filler As Integer = 1
    End Sub

    ''' <summary>
    ''' Hide keeps this form instance alive, so it can be shown again.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Me.Hide()
    End Sub


    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        animCtl.Location = New System.Drawing.Point(5, 15)
        animCtl.StartAnimation(fw1, 300, 30)
    End Sub

    ''' <summary>
    ''' Starts the front view, which matches viewcounter = 0 and the gif loaded in the constructor.
    ''' </summary>
    Private Sub Form_demo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        animCtl.Location = New System.Drawing.Point(5, 15)
        animCtl.StartAnimation(fw1, 300, 30)  ' Start the front view animation with a fw1 width, delay of 300, defaultSpeed of 30.
    End Sub

    ''' <summary>
    ''' Page arrows swap the two pages of a section: page 1's picture shows page 2, and page 2's
    ''' picture shows page 1.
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

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        start_position_p2.BringToFront()
    End Sub

    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        start_position_p1.BringToFront()
    End Sub

End Class
