' Shows an animated demonstration of barbell shrugs in an AnimateCtl and lets menu items start,
' stop or slow it and switch between two views, each loaded from its own GIF file. The viewcounter
' field records the current view: 0 means the first GIF with fw1, 1 means the second GIF with fw2.
' When the form loads, it starts the first view. Other menu items and picture boxes bring
' information panels to the front, and one picture box hides the form.
#Region " Imports "
Imports System.ComponentModel

#End Region
Public Class Barbell_Shrugs
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        animCtl = New AnimateCtl
        ' The GIF path is built from strAppDir, which is already set here because field
        ' initializers run before this code in the constructor.
        animCtl.Bitmap = New Bitmap(strAppDir & "/barbell_shrugs_on_new_sb.gif")
        Controls.Add(animCtl)

    End Sub

#End Region

#Region " Local Variables "
    Private mainMenu1 As System.Windows.Forms.MainMenu
    Private animCtl As AnimateCtl
    Dim delay2 As Integer = 400
    Dim fw1 As Integer = 235
    Dim fw2 As Integer = 235
    Dim viewcounter As Integer = 0
    Dim formDisplayCounter As Integer = 0

    ''' <summary>
    ''' This is the folder holding the file of the running assembly's first module. Every GIF is
    ''' loaded from this folder.
    ''' </summary>
    Dim strAppDir As String = System.IO.Path.GetDirectoryName( _
    System.Reflection.Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)
#End Region

#Region " Animation Control Functions "

    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem3a.Click

        animCtl.StopAnimation()

    End Sub

    Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem4a.Click

        animCtl.slowAnimation()

    End Sub

    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem1a.Click

        ' The branch only changes the first argument, and fw1 and fw2 are both 235, so both
        ' branches currently have the same effect.
        If viewcounter = 0 Then

            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 400, 30)
        Else


            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 400, 30)

        End If

    End Sub
#End Region

#Region " View Change "

    Public Sub menuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem5a.Click

        ' Each click flips the view. From 0, it loads the second GIF and viewcounter becomes 1.
        ' The next click loads the first GIF again and resets viewcounter to 0.
        If viewcounter = 0 Then
            animCtl.Bitmap = New Bitmap(strAppDir & "/barbell_shrugs_on_new2_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 400, 30)
            viewcounter += 1
        Else

            animCtl.Bitmap = New Bitmap(strAppDir & "/barbell_shrugs_on_new_sb.gif")
            animCtl.Location = New Point(5, 15)

            animCtl.StartAnimation(fw1, 400, 30)
            viewcounter = 0
        End If

    End Sub
#End Region

#Region "Animation Panels"

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim i As Integer = 1

    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click


        ' Hiding rather than closing keeps this form instance, so it can be shown again.
        Me.Hide()

    End Sub
#End Region

#Region " Button Event Handlers For Animation View Change"


    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        animCtl.Location = New Point(58, 15)

        animCtl.StartAnimation(fw1, 400, 30)

    End Sub

    ''' <summary>
    ''' Starts the first view at the same location, with the same arguments that menuItem1_Click
    ''' uses when viewcounter is 0.
    ''' </summary>
    Private Sub Form_demo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 400, 30)

    End Sub
#End Region

#Region " Panel Event Handlers "

    ''' <summary>
    ''' Each menu item raises one panel above the others, so only the topmost panel is visible.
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

    ''' <summary>
    ''' These picture boxes act as page links between the two start-position panels and the two
    ''' performance panels.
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


#End Region


End Class
