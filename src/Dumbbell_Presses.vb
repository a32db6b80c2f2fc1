Imports System.Drawing
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Public Class Dumbbell_Presses

    ' sets where in the code to start/stop botth animations
    Dim delay2 As Integer = 300
    ''' <summary>
    ''' fw1 belongs to dumbbell_press_on_new_sb.gif and fw2 to dumbbell_press_on_new2_sb.gif; change
    ''' a width together with its gif.
    ''' </summary>
    Dim fw1 As Integer = 235
    Dim fw2 As Integer = 235


    'a value to flip between two views
    Dim viewcounter As Integer = 0

    'a value to find out how many times this form has been loaded
    Dim formDisplayCounter As Integer = 0


    Dim strAppDir As String = System.IO.Path.GetDirectoryName( _
System.Reflection.Assembly.GetExecutingAssembly.GetModules()(0) _
.FullyQualifiedName)

    Public Sub New()
        InitializeComponent()

        animCtl = New AnimateCtl()
        ' The gif must sit beside the executable; a missing file throws here, so the form is never
        ' built.
        animCtl.Bitmap = New Bitmap(strAppDir + "/dumbbell_press_on_new_sb.gif")
        Controls.Add(animCtl)

    End Sub


#Region "Menu calls"

    Private Sub menuItem3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuItem3a.Click
        animCtl.StopAnimation()


    End Sub

    Private Sub menuItem4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuItem4a.Click
        animCtl.slowAnimation()

    End Sub

    Private Sub menuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuItem1a.Click

        ' viewcounter tells which gif is loaded, so PLAY passes the matching width: fw1 for view
        ' 0, fw2 for view 1.
        If (viewcounter = 0) Then
            animCtl.Location = New Point(5, 15) 'sets up in/from where to play animation
            animCtl.StartAnimation(Me.fw1, 300, 30)

        Else
            animCtl.Location = New Point(5, 15) 'sets up in/from where to play animation
            animCtl.StartAnimation(Me.fw2, 300, 30)


        End If

    End Sub

    ''' <summary>
    ''' Swaps the gif, flips viewcounter between 0 and 1, and restarts with the width of the newly
    ''' loaded gif.
    ''' </summary>
    Public Sub menuItem5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuItem5a.Click

        If (viewcounter = 0) Then
            animCtl.Bitmap = New Bitmap(strAppDir + "/dumbbell_press_on_new2_sb.gif")
            animCtl.Location = New Point(5, 15) 'sets up in/from where to play animation
            animCtl.StartAnimation(Me.fw2, 300, 30)
            viewcounter = viewcounter + 1

        Else
            animCtl.Bitmap = New Bitmap(strAppDir + "/dumbbell_press_on_new_sb.gif")
            animCtl.Location = New Point(5, 15) 'sets up in/from where to play animation
            animCtl.StartAnimation(Me.fw1, 300, 30)
            viewcounter = 0
        End If

    End Sub

    Private Sub menuItem10_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuItem10a.Click
        ' All four note panels share one location and size, so the frontmost one is the one shown.
        Me.Panel_purpose_p1.BringToFront()
    End Sub


    Private Sub menuItem7_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuItem7a.Click
        Me.equipmnent_variations.BringToFront()

    End Sub


    Private Sub menuItem8_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuItem8a.Click
        Me.start_position_p1.BringToFront()

    End Sub


    Private Sub menuItem9_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuItem9a.Click
        Me.performance_p1.BringToFront()


    End Sub


    Private Sub MenuItem11_Click(ByVal sender As Object, ByVal e As System.EventArgs)


        Dim variable As Integer

        variable = 1


    End Sub


#End Region
#Region "Picture clicks"
    Private Sub PictureBox1_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Hide keeps this instance, so Load will not fire again when it is shown later.
        Me.Hide()

    End Sub
#End Region


#Region "BUTTONS"
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

        animCtl.Location = New Point(5, 15) 'sets up in/from where to play animation
        animCtl.StartAnimation(Me.fw1, 300, 30)
    End Sub
#End Region
    Private Sub Form_demo_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load


        animCtl.Location = New Point(5, 15) 'sets up in/from where to play animation
        animCtl.StartAnimation(Me.fw1, 300, 30)
    End Sub

End Class
