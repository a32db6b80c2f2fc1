' A Windows Forms screen that plays an exercise animation from a GIF in the application folder.
' Its menu items stop, slow, restart or swap between two GIFs, and other menu items and picture
' clicks bring information panels to the front. The constructor loads the first GIF into an
' AnimateCtl, and the Load handler starts playback. viewcounter records which GIF is loaded, so a
' restart passes the matching fw value.
Option Strict Off
Option Explicit On

Public Class Bent_Knee_Side_Leg_Raises
    Inherits System.Windows.Forms.Form

    Private animCtl As AnimateCtl

    Private delay2 As Integer = 300
    Private fw1 As Integer = 235
    Private fw2 As Integer = 235
    ''' <summary>
    ''' Holds 0 while the first GIF is loaded and 1 after menuItem5 swaps to the second; only
    ''' menuItem5 changes it.
    ''' </summary>
    Private viewcounter As Integer = 0

    Private formDisplayCounter As Integer = 0

    ''' <summary>
    ''' Directory of the executing assembly's first module, so the GIF paths resolve beside the
    ''' executable whatever the working directory is.
    ''' </summary>
    Private strAppDir As String = System.IO.Path.GetDirectoryName _
                              (Reflection.Assembly.GetExecutingAssembly _
                              .GetModules()(0).FullyQualifiedName)

    Public Sub New()
        MyBase.New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Create the Animator control and add it to the Form.
        animCtl = New AnimateCtl()
        ' If the GIF is missing, the Bitmap constructor throws, and the form cannot be built.
        animCtl.Bitmap = New Bitmap(strAppDir & "/bent_knee_sidelegraises_on_sb.gif")
        Controls.Add(animCtl)

        ' Add any initialization after the InitializeComponent() call
        ' in this function.
    End Sub

    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem3a.Click

        animCtl.StopAnimation()


    End Sub

    Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem4a.Click

        animCtl.slowAnimation()


    End Sub

    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem1a.Click


        ' Replays whichever GIF is current, choosing fw1 or fw2 to match viewcounter.
        If viewcounter = 0 Then
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 400, 30)
        Else
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 400, 30)
        End If


    End Sub




    Public Sub menuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem5a.Click


        ' Toggles between the two GIFs: from 0 it loads the second and sets 1, and from 1 it loads
        ' the first and resets to 0, so repeated clicks alternate.
        If viewcounter = 0 Then
            animCtl.Bitmap = New Bitmap(strAppDir & "/bent_knee_sidelegraises_on2_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 400, 30)
            viewcounter = viewcounter + 1

        Else
            animCtl.Bitmap = New Bitmap(strAppDir & "/bent_knee_sidelegraises_on_sb.gif")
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
        Dim io As Integer = 1
    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

        ' Hides the form rather than closing it, so the instance and its animation control remain.
        Me.Hide()

    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 400, 30)
    End Sub

    ''' <summary>
    ''' Starts the first GIF as soon as the form loads, at the same location every start uses.
    ''' </summary>
    Private Sub Form_demo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 400, 30)
    End Sub

    ''' <summary>
    ''' PictureBox5 and PictureBox6 switch between the two performance panels.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        performance_p2.BringToFront()

    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        performance_p1.BringToFront()

    End Sub
End Class
