' Plays an exercise animation in an AnimateCtl and switches the info panels shown beside it. The
' constructor loads the first GIF from the executable's folder and adds the control, and the Load
' handler positions and starts it. viewcounter records which of two GIFs is loaded, so menuItem5
' toggles between them and menuItem1 restarts with the matching fw value. The panel handlers only
' call BringToFront, so whichever panel was raised last stays on top.
Imports System.Data.SqlServerCe

Partial Public Class Twisting_Floor_Crunches
	Inherits System.Windows.Forms.Form

    Dim mainMenu1 As MainMenu
    Dim animCtl As AnimateCtl
    Dim delay2 As Integer = 300
    ''' <summary>
    ''' fw1 goes with the first GIF and fw2 with the second in StartAnimation; both are 235, so
    ''' toggling changes only the bitmap.
    ''' </summary>
    Dim fw1 As Integer = 235
    Dim fw2 As Integer = 235
    ''' <summary>
    ''' 0 while the first GIF is loaded and 1 after menuItem5 swaps; the Else branch resets it, so
    ''' it never exceeds 1.
    ''' </summary>
    Dim viewcounter As Integer = 0
    Dim formDisplayCounter As Integer = 0
    ''' <summary>
    ''' Folder of the running assembly's first module; the GIFs must sit there, or New Bitmap
    ''' throws.
    ''' </summary>
    Dim strAppDir As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().GetModules()(0).FullyQualifiedName)

	Sub Form_demo_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.animCtl.Location = New Point(5, 15)
        ' The constructor only loads the bitmap, so the animation first starts here when the form
        ' loads.
        Me.animCtl.StartAnimation(fw1, 400, 30)
	End Sub
    Sub New()
        InitializeComponent()
        animCtl = New AnimateCtl
        ' The bitmap is set before the control joins the form, so it is in place before Load
        ' starts it.
        animCtl.Bitmap = New Bitmap(strAppDir + "/twisting_crunches_on_sb.gif")
        Me.Controls.Add(animCtl)
    End Sub ' Initializes a AnimateCtl control on the form

    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
        animCtl.StopAnimation()
    End Sub 'menuItem3_Click

    Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        animCtl.slowAnimation()
    End Sub 'menuItem4_Click


    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem1a.Click
        If viewcounter = 0 Then
            Me.animCtl.Location = New Point(5, 15)
            Me.animCtl.StartAnimation(fw1, 400, 30)
        Else
            Me.animCtl.Location = New Point(5, 15)
            Me.animCtl.StartAnimation(fw2, 400, 30)
        End If
    End Sub 'menuItem1_Click


    Public Sub menuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem5a.Click
        ' From 0 it loads the second GIF with fw2 and sets 1; the next click loads the first GIF
        ' with fw1 and sets 0.
        If viewcounter = 0 Then
            Me.animCtl.Bitmap = New Bitmap(strAppDir + "/twisting_crunches_on2_sb.gif")
            Me.animCtl.Location = New Point(5, 15)
            Me.animCtl.StartAnimation(fw2, 400, 30)
            viewcounter += 1
        Else
            Me.animCtl.Bitmap = New Bitmap(strAppDir + "/twisting_crunches_on_sb.gif")
            Me.animCtl.Location = New Point(5, 15)
            Me.animCtl.StartAnimation(fw1, 400, 30)
            viewcounter = 0
        End If


    End Sub

    Private Sub menuItem10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem10a.Click
        Panel_purpose_p1.BringToFront()

    End Sub
    Private Sub menuItem7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem7a.Click

        equipmnent_variations.BringToFront()

    End Sub
    Private Sub menuItem8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem8a.Click

        start_position_p1.BringToFront()
    End Sub

    Private Sub menuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem9a.Click
        performance_p1.BringToFront()
    End Sub


    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim a As Integer = 1

    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Hide keeps the form object, so viewcounter and the loaded GIF persist if it is shown
        ' again.
        Me.Hide()
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.animCtl.Location = New Point(5, 15)
        Me.animCtl.StartAnimation(fw1, 400, 30)
    End Sub


    Private Sub PictureBox5_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        ' PictureBox5 and PictureBox7 page between the two performance panels, and PictureBox3 and
        ' PictureBox4 between the two start-position panels.
        performance_p2.BringToFront()
    End Sub


    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        start_position_p2.BringToFront()
    End Sub

    Private Sub PictureBox4_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        start_position_p1.BringToFront()
    End Sub

    Private Sub PictureBox7_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        performance_p1.BringToFront()
    End Sub
End Class
