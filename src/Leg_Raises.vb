' Shows an animated leg-raise demonstration on a form, with menu items and picture boxes that
' control the animation and switch between stacked information panels. The constructor adds one
' AnimateCtl loaded with the first GIF, and the Load handler starts it. The field viewcounter
' records which of two GIFs is loaded, so that the start and toggle handlers pass the matching
' frame value. Panel navigation only changes z-order, so every panel stays loaded the whole time.
Imports System.IO

Public Class Leg_Raises
    Dim delay2 As Integer = 300
    Dim fw1 As Integer = 235
    Dim fw2 As Integer = 235
    Dim viewcounter As Integer = 0
    Dim formDisplayCounter As Integer = 0
    ''' <summary>
    ''' Directory of the file behind the assembly's first module, so both GIFs must sit next to the
    ''' executable.
    ''' </summary>
    Dim strAppDir As String = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)
    Private animCtl As AnimateCtl

    Public Sub New()
        InitializeComponent()
        'Instantiate the animated image control.
        animCtl = New AnimateCtl
        ' The Bitmap constructor throws if the GIF is missing, so a missing file stops the form
        ' from being created.
        animCtl.Bitmap = New System.Drawing.Bitmap(strAppDir + "/leg_raises_on_sb.gif")
        Me.Controls.Add(animCtl)
    End Sub

    Private Sub menuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem3a.Click

        animCtl.StopAnimation()
    End Sub

    Private Sub menuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem4a.Click

        animCtl.slowAnimation()

    End Sub

    Private Sub menuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem1a.Click
        ' Both branches set the same location and differ only in the frame value; since fw1 and
        ' fw2 are both 235, they act the same until one of them changes.
        If viewcounter = 0 Then
            animCtl.Location = New System.Drawing.Point(5, 15)
            animCtl.StartAnimation(fw1, 500, 30)
        Else
            animCtl.Location = New System.Drawing.Point(5, 15)
            animCtl.StartAnimation(fw2, 500, 30)
        End If
    End Sub

    Sub menuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem5a.Click
        ' Toggles the image: from 0 it loads the second GIF and sets viewcounter to 1, and the
        ' next click loads the first GIF back and resets it to 0.
        If viewcounter = 0 Then

            animCtl.Bitmap = New System.Drawing.Bitmap(strAppDir + "/leg_raises_on2_sb.gif")
            animCtl.Location = New System.Drawing.Point(5, 15)
            animCtl.StartAnimation(fw2, 500, 30)

            viewcounter += 1

        Else

            animCtl.Bitmap = New System.Drawing.Bitmap(strAppDir + "/leg_raises_on_sb.gif")
            animCtl.Location = New System.Drawing.Point(5, 15)
            animCtl.StartAnimation(fw1, 500, 30)

            viewcounter = 0

        End If

    End Sub

    Private Sub menuItem10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem10a.Click
        ' The panels overlap, so bringing one to the front is what shows it.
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
        Dim k As Integer
        k = 1
    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Hiding keeps this instance and its animation state instead of disposing it.
        Me.Hide()
    End Sub

    Private Sub Button1_Click_1(ByVal sender As Object, ByVal e As System.EventArgs)
        animCtl.Location = New System.Drawing.Point(5, 15)
        animCtl.StartAnimation(fw1, 500, 30)
    End Sub

    Private Sub Form_demo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Uses fw1 because the constructor loaded the first GIF and viewcounter starts at 0.
        animCtl.Location = New System.Drawing.Point(5, 15)
        animCtl.StartAnimation(fw1, 500, 30)

    End Sub

    ''' <summary>
    ''' The picture boxes page between each topic's p1 and p2 panels.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.Click

        performance_p2.BringToFront()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click

        start_position_p2.BringToFront()
    End Sub

    Private Sub PictureBox4_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        start_position_p1.BringToFront()
    End Sub

    Private Sub PictureBox7_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        performance_p1.BringToFront()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As Object, ByVal e As System.EventArgs)
        performance_p2.BringToFront()
    End Sub
End Class
