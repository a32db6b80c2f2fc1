' Shows an animated picture of a seated calf raise and switches the text panels shown beside it.
' The constructor loads a GIF from the executable's folder into an AnimateCtl and adds it to the
' form, and the Load handler starts it playing. The field viewcounter records which of two GIFs is
' loaded, and each start call uses it to pick the matching frame width. Other menu items stop or
' slow the animation, and picture-box clicks raise panels or hide the form.
Imports System.Data.OleDb
Imports animator

Public Class Seated_Calf_Raises
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'Member variables to hold correct width of the animation 
    'and number of milliseconds to delay between frames
    Private animCtl As AnimateCtl
    Dim delay2 As Integer = 300
    ''' <summary>
    ''' Frame widths for the two GIFs: fw1 goes with seated_calfraises_on_sb.gif and fw2 with
    ''' seated_calfraises_on2_sb.gif.
    ''' </summary>
    Dim fw1 As Integer = 235
    Dim fw2 As Integer = 235
    Dim viewcounter As Integer = 0
    Dim formDisplayCounter As Integer = 0

    'This creates a variable containing the path to the Workout 
    'Wizard 2006.exe file. This address will be used to reference 
    'the animated gifs that illustrate the exercise
    Dim strAppDir As String = _
    System.IO.Path.GetDirectoryName( _
    System.Reflection.Assembly.GetExecutingAssembly(). _
        GetModules()(0).FullyQualifiedName)

    Public Sub New()


        InitializeComponent()

        animCtl = New AnimateCtl()
        ' The GIF must sit in the executable's own folder, because the path is built from that
        ' directory; constructing a Bitmap from a missing file throws.
        animCtl.Bitmap = New Bitmap(strAppDir + _
            "/seated_calfraises_on_sb.gif")

        ' Adding the control here lets Form_demo_Load position and start it, since Load runs after
        ' the constructor.
        Me.Controls.Add(Me.animCtl)
    End Sub 'New

    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
        Me.animCtl.StopAnimation()
    End Sub

    Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        Me.animCtl.slowAnimation()
    End Sub

    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem1a.Click
        ' Chooses the width for whichever GIF menuItem5 last loaded, with 0 meaning the first GIF.
        If (viewcounter = 0) Then
            Me.animCtl.Location = New Point(5, 15)
            Me.animCtl.StartAnimation(fw1, 300, 30)
        Else
            Me.animCtl.Location = New Point(5, 15)
            Me.animCtl.StartAnimation(fw2, 300, 30)
        End If
    End Sub
    Public Sub menuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem5a.Click
        ' Toggles between the two GIFs and resets viewcounter to 0 on the second click, so it only
        ' holds 0 or 1 here. Starting from 0, one click shows the second GIF with fw2 and a second
        ' click returns to the first GIF with fw1.
        If (viewcounter = 0) Then
            Me.animCtl.Bitmap = New Bitmap(strAppDir + "/seated_calfraises_on2_sb.gif")
            Me.animCtl.Location = New Point(5, 15)
            Me.animCtl.StartAnimation(fw2, 300, 30)
            viewcounter = viewcounter + 1
        Else
            Me.animCtl.Bitmap = New Bitmap(strAppDir + "/seated_calfraises_on_sb.gif")
            Me.animCtl.Location = New Point(5, 15)
            Me.animCtl.StartAnimation(fw1, 300, 30)
            viewcounter = 0
        End If
    End Sub
    'The code below is for implementing a mainmenu
    Private Sub menuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem10a.Click
        ' Raises this text panel above the other panels.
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
        Dim LL As Integer = 1
    End Sub
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Hides the form rather than closing it, so the instance and its viewcounter survive.
        Me.Hide()
    End Sub
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.animCtl.Location = New Point(5, 15)
        Me.animCtl.StartAnimation(fw1, 300, 30)
    End Sub


    Private Sub Form_demo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Always starts with fw1, because the constructor always loads the first GIF.
        Me.animCtl.Location = New Point(5, 15)
        Me.animCtl.StartAnimation(fw1, 300, 30)
    End Sub

    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        Me.performance_p2.BringToFront()

    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        Me.performance_p1.BringToFront()

    End Sub

    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.start_position_p1.BringToFront()
    End Sub

End Class
