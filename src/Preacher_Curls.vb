''' <summary>
''' Shows an exercise animation from a GIF through an AnimateCtl and switches which information
''' panel sits in front. The constructor loads the first GIF from the executable's folder and adds
''' the control, and Load starts playback. viewcounter records which of two GIFs is loaded:
''' menuItem5 swaps the bitmap and restarts, and menuItem1 restarts with the width value for
''' whichever GIF is current. Other menu items and picture boxes bring panels to the front or stop,
''' slow or hide the display.
''' </summary>
Public Class Preacher_Curls

	Dim delay2 As Integer = 300 ' speed of animation frame in miliseconds
	Dim fw1 As Integer = 235     ' camera view1
	Dim fw2 As Integer = 235     ' camera view2
	Dim viewcounter As Integer = 0
	Dim formDisplayCounter As Integer = 0
	''' <summary>
	''' The path comes from the first module's file location, so the GIFs are found beside the
	''' executable whatever the current directory is.
	''' </summary>
	Dim strAppDir As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)
	Private animCtl As AnimateCtl

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		' Create the animation control.
		animCtl = New AnimateCtl
		' A missing GIF makes the Bitmap constructor throw, so the form cannot be created.
		animCtl.Bitmap = New Bitmap(strAppDir & "/preacher_curls_on_sb.gif")
		Me.Controls.Add(animCtl)
	End Sub

	Private Sub menuItem3_Click(sender As Object, e As System.EventArgs) Handles menuItem3a.Click
		animCtl.StopAnimation()
	End Sub

	Private Sub menuItem4_Click(sender As Object, e As System.EventArgs) Handles menuItem4a.Click
		animCtl.slowAnimation()
	End Sub

	Private Sub menuItem1_Click(sender As Object, e As System.EventArgs) Handles menuItem1a.Click
		' viewcounter 0 means the first GIF is loaded, so fw1 goes with it and fw2 with the
		' second.
		If (viewcounter = 0) Then
			animCtl.Location = New Point(5, 15)
			animCtl.StartAnimation(fw1, 300, 30)
		Else
			animCtl.Location = New Point(5, 15)
			animCtl.StartAnimation(fw2, 300, 30)
		End If
	End Sub

	Public Sub menuItem5_Click(sender As Object, e As System.EventArgs) Handles menuItem5a.Click
		' Toggles between 0 and 1: from 0 it loads the second GIF with fw2 and sets 1, otherwise
		' it reloads the first with fw1 and resets to 0.
		If (viewcounter = 0) Then
			animCtl.Bitmap = New Bitmap(strAppDir & "/preacher_curls_on2_sb.gif")
			animCtl.Location = New Point(5, 15)
			animCtl.StartAnimation(fw2, 300, 30)
			viewcounter = viewcounter + 1
		Else
			animCtl.Bitmap = New Bitmap(strAppDir & "/preacher_curls_on_sb.gif")
			animCtl.Location = New Point(5, 15)
			animCtl.StartAnimation(fw1, 300, 30)
			viewcounter = 0
		End If
	End Sub

	Private Sub menuItem10_Click(sender As Object, e As System.EventArgs) Handles menuItem10a.Click
		Panel_purpose_p1.BringToFront()
	End Sub

	Private Sub menuItem7_Click(sender As Object, e As System.EventArgs) Handles menuItem7a.Click
		equipmnent_variations.BringToFront()
	End Sub

	Private Sub menuItem8_Click(sender As Object, e As System.EventArgs) Handles menuItem8a.Click
		start_position_p1.BringToFront()
	End Sub

	Private Sub menuItem9_Click(sender As Object, e As System.EventArgs) Handles menuItem9a.Click
		performance_p1.BringToFront()
	End Sub

	Private Sub MenuItem11_Click(sender As Object, e As System.EventArgs)
		Dim y As Integer = 1
	End Sub

	Private Sub PictureBox1_Clicked(sender As Object, e As System.EventArgs) Handles PictureBox1.Click
		' Hide leaves the form and its animation control undisposed, so it can be shown again.
		Me.Hide()
	End Sub

	Private Sub Button1_Click_1(sender As Object, e As System.EventArgs)
		animCtl.Location = New Point(5, 15)
		animCtl.StartAnimation(fw1, 300, 30)
	End Sub

	Private Sub Form_demo_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
		animCtl.Location = New Point(5, 15)
		animCtl.StartAnimation(fw1, 300, 30)
	End Sub

	''' <summary>
	''' PictureBox5 and PictureBox6 page between the two performance panels, and PictureBox3 and
	''' PictureBox4 do the same for the start position panels.
	''' </summary>
	Private Sub PictureBox5_Clicked(sender As Object, e As System.EventArgs) Handles PictureBox5.Click
		performance_p2.BringToFront()
	End Sub

	Private Sub PictureBox6_Clicked(sender As Object, e As System.EventArgs) Handles PictureBox6.Click
		performance_p1.BringToFront()
	End Sub

	Private Sub PictureBox3_Clicked(sender As Object, e As System.EventArgs) Handles PictureBox3.Click
		start_position_p2.BringToFront()
	End Sub

	Private Sub PictureBox4_Clicked(sender As Object, e As System.EventArgs) Handles PictureBox4.Click
		start_position_p1.BringToFront()
	End Sub

End Class
