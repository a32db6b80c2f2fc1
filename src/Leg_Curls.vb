' Shows an exercise animation in an AnimateCtl alongside several information panels, switching
' which panel is visible and which of two GIFs plays. The constructor must run InitializeComponent
' before it creates animCtl, loads the first GIF and adds the control, and the Load handler then
' places it and starts playback. The viewcounter field ties menuItem5, which swaps the GIF, to
' menuItem1, which restarts it, so both pass the fw value matching the loaded image. Menu items
' and picture boxes only call BringToFront on a panel, so the last panel raised is the one seen.
Partial Public Class Leg_Curls
    Inherits System.Windows.Forms.Form

    Private delay2 As Integer = 400
    Private fw1 As Integer = 235
    Private fw2 As Integer = 235

    ''' <summary>
    ''' 0 while the first GIF is loaded and 1 after menuItem5 switched to the second; menuItem5
    ''' resets it to 0 on the next click, so it only ever holds 0 or 1.
    ''' </summary>
    Private viewcounter As Integer = 0
    Private formDisplayCounter As Integer = 0
    ''' <summary>
    ''' Field initializers run before the constructor body, so this directory is ready when the
    ''' constructor loads the first bitmap.
    ''' </summary>
    Dim strAppDir As String = System.IO.Path.GetDirectoryName( _
    System.Reflection.Assembly.GetExecutingAssembly.GetModules()(0). _
    FullyQualifiedName)

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add other initialization code here

        animCtl = New AnimateCtl
        ' If the GIF is not in the application directory, the Bitmap constructor throws and the
        ' form cannot be created.
        animCtl.Bitmap = New Bitmap(strAppDir & "/leg_curls_on_new_sb.gif")
        Me.Controls.Add(animCtl)
    End Sub

#Region "menu functions"

    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem3a.click
        animCtl.StopAnimation()
    End Sub

    Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem4a.click
        animCtl.slowAnimation()
    End Sub

    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem1a.click
        ' fw1 goes with the first GIF and fw2 with the second, matching the pairing menuItem5
        ' uses.
        If viewcounter = 0 Then
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 400, 30)
        Else
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 400, 30)
        End If
    End Sub

    ''' <summary>
    ''' Trace: with viewcounter 0, a click loads the second GIF, starts it with fw2 and sets
    ''' viewcounter to 1; a second click loads the first GIF, uses fw1 and sets it back to 0.
    ''' </summary>
    Public Sub menuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem5a.click
        If viewcounter = 0 Then
            animCtl.Bitmap = New Bitmap(strAppDir & "/leg_curls_on_new2_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 400, 30)
            viewcounter = viewcounter + 1
        Else
            animCtl.Bitmap = New Bitmap(strAppDir & "/leg_curls_on_new_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 400, 30)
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

        Dim i As Integer = 1

    End Sub

#End Region
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Hide keeps the instance, so viewcounter and the loaded GIF remain as they were if the
        ' form is shown again.
        Me.Hide()
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 400, 30)
    End Sub

    ''' <summary>
    ''' Starts with fw1 because the constructor always loads the first GIF.
    ''' </summary>
    Private Sub Form_demo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 400, 30)
    End Sub

    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        ' PictureBox5 and PictureBox6 move between the two performance panels by raising p2 or p1
        ' above the rest.
        Me.performance_p2.BringToFront()
    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        Me.performance_p1.BringToFront()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        ' PictureBox3 and PictureBox4 do the same for the two start position panels.
        Me.start_position_p2.BringToFront()
    End Sub

    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        Me.start_position_p1.BringToFront()
    End Sub
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Panel_purpose_p1.BringToFront()
    End Sub

End Class
