Public Class Bent_Knee_Leg_Raises
    Inherits System.Windows.Forms.Form

    Private animCtl As AnimateCtl
    Private delay2 As Int32 = 300
    ''' <summary>
    ''' fw1 and fw2 hold the same value, so either view currently starts with the same first
    ''' argument to StartAnimation.
    ''' </summary>
    Private fw1 As Int32 = 235
    Private fw2 As Int32 = 235
    ''' <summary>
    ''' Only 0 or 1. 0 means the first view's gif is loaded and 1 means the second view's; only
    ''' menuItem5_Click changes it, and it changes the Bitmap at the same time.
    ''' </summary>
    Private viewcounter As Int32 = 0
    Private formDisplayCounter As Int32 = 0
    Dim strAppDir As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        'Create AnimateCtl and set Bitmap property to the
        ' Bitmap file in the application folder
        animCtl = New AnimateCtl()
        ' The gif is read from the folder of the executing assembly, not the working directory. If
        ' the file is missing there, the Bitmap constructor throws and the form cannot be created.
        animCtl.Bitmap = New Bitmap(strAppDir + "/bent_knee_legraises_on_sb.gif")

        ' Add AnimateCtl to Form
        Me.Controls.Add(animCtl)
    End Sub

    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
        animCtl.StopAnimation()
    End Sub

    Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        animCtl.slowAnimation()
    End Sub

    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem1a.Click

        If viewcounter = 0 Then
            animCtl.Location = New Point(5, 15)
            ' PLAY restarts whichever view viewcounter says is loaded, so it never swaps the gif
            ' itself.
            animCtl.StartAnimation(fw1, 300, 30)
        Else
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 300, 30)
        End If

    End Sub

    Public Sub menuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem5a.Click
        'If the viewcounter = 0 then that means the the animation has started from the first 
        'view (the view from the right)
        If viewcounter = 0 Then
            'Therefore, replace the first view (facing left)
            animCtl.Bitmap = New Bitmap(strAppDir + "/bent_knee_legraises_on2_sb.gif")

            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 300, 30)
            viewcounter += 1
        Else
            'Now the animation will start from the second view (facing left)
            ' Set AnimateCtl Bitmap property to view from the first view (facing 
            'right)
            animCtl.Bitmap = New Bitmap(strAppDir + "/bent_knee_legraises_on_sb.gif")
            animCtl.Location = New Point(5, 15)


            animCtl.StartAnimation(fw1, 300, 30)
            viewcounter = 0
        End If
    End Sub

    ''' <summary>
    ''' All six page panels sit at (8, 144) and cover each other. The one in front is the page
    ''' shown, and purpose is in front at start.
    ''' </summary>
    Private Sub menuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem10a.Click
        'forces purpose page to the forefront
        Me.Panel_purpose_p1.BringToFront()
    End Sub

    Private Sub menuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem7a.Click
        'forces equipment variations page to the forefront
        Me.equipmnent_variations.BringToFront()
    End Sub

    Private Sub menuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem8a.Click
        'forces start position page 1 to the forefront
        Me.start_position_p1.BringToFront()

    End Sub

    Private Sub menuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem9a.Click
        'forces performance page 1 to the forefront
        Me.performance_p1.BringToFront()
    End Sub
    Private Sub MenuItem11_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim a2 As Integer = 1

    End Sub
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Hide leaves the form and its animation undisposed, so the form can be shown again.
        Me.Hide()
    End Sub


    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 300, 30)
    End Sub


    Private Sub Form_demo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 300, 30)

    End Sub

    ''' <summary>
    ''' Each page's arrow brings forward the other page of the same pair; the menu always opens page
    ''' 1.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        'forces performance page 2 to the forefront
        performance_p2.BringToFront()
    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        'forces performance page 1 to the forefront
        performance_p1.BringToFront()
    End Sub


    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        'forces start position page 2 to the forefront
        start_position_p2.BringToFront()
    End Sub

    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        'forces start position page 1 to the forefront
        start_position_p1.BringToFront()
    End Sub

End Class
