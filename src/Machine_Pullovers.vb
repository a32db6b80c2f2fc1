''' <summary>
''' Shows an animated pullover demonstration in a form and lets menu items and picture boxes control
''' it. The constructor loads the first GIF into an AnimateCtl, and the Load handler starts it
''' playing. Menu handlers stop, slow, restart or swap the animation. The viewcounter field records
''' which of two GIFs is loaded, so the restart and swap handlers pass the matching fw value. Other
''' handlers switch between text panels by raising one to the front, and one picture box hides the
''' form.
''' </summary>
Public Class Machine_Pullovers
    Inherits System.Windows.Forms.Form
    Private animCtl As AnimateCtl
    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        animCtl = New AnimateCtl
        ' strAppDir is already set here because Visual Basic runs field initializers right after
        ' MyBase.New, before the rest of the constructor body.
        animCtl.Bitmap = New Bitmap(strAppDir & "/pullovers_on_new_sb.gif")

        ' The control must be in Controls to be drawn on the form; its position is set later by
        ' the Load and menu handlers.
        Me.Controls.Add(animCtl)

    End Sub 'New

    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
        animCtl.StopAnimation()

    End Sub

    Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        animCtl.slowAnimation()

    End Sub
    ''' <summary>
    ''' Both fw values are 235, so choosing between them by viewcounter currently passes the same
    ''' number to StartAnimation either way.
    ''' </summary>
    Dim delay2 As Integer = 300
    Dim fw1 As Integer = 235
    Dim fw2 As Integer = 235
    ''' <summary>
    ''' 0 means the first GIF is loaded and 1 the second; only menuItem5_Click changes it.
    ''' </summary>
    Dim viewcounter As Integer = 0
    Dim formDisplayCounter As Integer = 0
    ''' <summary>
    ''' Taken from the first module's full path, so the GIF files are looked up beside the
    ''' executable rather than in the working directory.
    ''' </summary>
    Dim strAppDir As String = System.IO.Path.GetDirectoryName( _
        System.Reflection.Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName) 'strAppDir will hold the correct current directory


    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem1a.Click

        ' Restarts whichever GIF is loaded without swapping it; for example, after one menuItem5
        ' click viewcounter is 1, so fw2 is used.
        If viewcounter = 0 Then
            animCtl.Location = New System.Drawing.Point(5, 15)
            animCtl.StartAnimation(fw1, delay2, 30)
        Else
            animCtl.Location = New System.Drawing.Point(5, 15)
            animCtl.StartAnimation(fw2, delay2, 30)
        End If
    End Sub

    Public Sub menuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem5a.Click


        ' Toggles between the two GIFs: at 0 it loads the second and sets viewcounter to 1, and at
        ' 1 it loads the first and resets it to 0, so two clicks return to the starting image.
        If viewcounter = 0 Then

            animCtl.Bitmap = New Bitmap(strAppDir & "/pullovers_on2_new2_sb.gif")
            animCtl.Location = New System.Drawing.Point(5, 15)


            animCtl.StartAnimation(fw2, delay2, 30)
            viewcounter += 1
        Else
            animCtl.Bitmap = New Bitmap(strAppDir & "/pullovers_on_new_sb.gif")
            animCtl.Location = New System.Drawing.Point(5, 15)
            animCtl.StartAnimation(fw1, delay2, 30)
            viewcounter = 0

        End If


    End Sub

    Private Sub menuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem10a.Click
        ' BringToFront raises the panel above its siblings in the same container, so it covers the
        ' panel shown before.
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

        Dim KJFJ As Integer = 1

    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Hide keeps the form object and its animation alive, so the form can be shown again
        ' without being rebuilt.
        Me.Hide()

    End Sub


    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        animCtl.Location = New System.Drawing.Point(5, 15)
        animCtl.StartAnimation(fw1, delay2, 30)

    End Sub

    Private Sub Form_demo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' Starts the first GIF with fw1, which matches the bitmap the constructor loaded and
        ' viewcounter's starting value of 0.
        animCtl.Location = New System.Drawing.Point(5, 15)

        animCtl.StartAnimation(fw1, delay2, 30)


    End Sub



    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        ' Picture boxes 5 and 6 switch between the two performance panels, and 3 and 7 between the
        ' two start position panels.
        Me.performance_p2.BringToFront()
    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        Me.performance_p1.BringToFront()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Me.start_position_p2.BringToFront()
    End Sub

    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        Me.start_position_p1.BringToFront()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.performance_p2.BringToFront()
    End Sub
End Class
