''' <summary>
''' A form that plays an animated GIF in an AnimateCtl loaded from the program's folder and shows
''' information panels chosen from menus. Menu handlers start, stop or slow the animation, or swap
''' between two GIFs, with viewcounter recording which one is loaded. Other menu items and picture
''' boxes raise a panel with BringToFront, so only the front panel of a stack is seen.
''' </summary>
Public Class Bench_Kickbacks

	Private animCtl As AnimateCtl
	''' <summary>
	''' Every StartAnimation call passes delay2; fw1 is paired with the first GIF and fw2 with the
	''' second.
	''' </summary>
	Dim delay2 As Integer = 300
	Dim fw1 As Integer = 235
	Dim fw2 As Integer = 235
	''' <summary>
	''' 0 while the first GIF is loaded, 1 after menuItem5 switches to the second.
	''' </summary>
	Dim viewcounter As Integer = 0
	Dim formDisplayCounter As Integer = 0
	''' <summary>
	''' Folder holding the executing assembly's first module, used to build the GIF paths.
	''' </summary>
	Dim strAppDir As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)

	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		' The control is built after InitializeComponent and given a bitmap before any
		' StartAnimation call uses it.
		animCtl = New AnimateCtl
		animCtl.Bitmap = New System.Drawing.Bitmap(strAppDir & "/bench_kickbacks_on_sb.gif")
		Me.Controls.Add(animCtl)
	End Sub

	Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
		animCtl.StopAnimation()
	End Sub

	Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
		animCtl.slowAnimation()
	End Sub

	Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem1a.Click
		' Restarts with the value that matches whichever GIF viewcounter says is loaded.
		If viewcounter = 0 Then
			animCtl.Location = New Point(5, 15)
			animCtl.StartAnimation(fw1, delay2, 30)
		Else
			animCtl.Location = New Point(5, 15)
			animCtl.StartAnimation(fw2, delay2, 30)
		End If
	End Sub

	Public Sub menuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem5a.Click
		' Toggles the GIF: with viewcounter 0 it loads the second image and sets 1; the next click
		' reloads the first image and sets 0.
		If viewcounter = 0 Then
			animCtl.Bitmap = New System.Drawing.Bitmap(strAppDir & "/bench_kickbacks_on2_sb.gif")
			animCtl.Location = New Point(5, 15)
			animCtl.StartAnimation(fw2, delay2, 30)
			viewcounter = viewcounter + 1
		Else
			animCtl.Bitmap = New System.Drawing.Bitmap(strAppDir & "/bench_kickbacks_on_sb.gif")
			animCtl.Location = New Point(5, 15)
			animCtl.StartAnimation(fw1, delay2, 30)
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
		Dim test1 As Integer = 1
	End Sub

	Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
		' Hide only makes the form invisible; the instance and its animation state remain.
		Me.Hide()
	End Sub

	Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
		animCtl.Location = New Point(5, 15)
		animCtl.StartAnimation(fw1, delay2, 30)
	End Sub

	''' <summary>
	''' Animation of the first GIF begins as soon as the form loads.
	''' </summary>
	Private Sub Form_demo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		animCtl.Location = New Point(5, 15)
		animCtl.StartAnimation(fw1, delay2, 30)
	End Sub

	Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
		' PictureBox5 and PictureBox6 page between the two performance panels.
		performance_p2.BringToFront()
	End Sub

	Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
		performance_p1.BringToFront()
	End Sub

	Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
		' PictureBox3 and PictureBox7 page between the two start-position panels.
		start_position_p2.BringToFront()
	End Sub

	Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
		start_position_p1.BringToFront()
	End Sub

End Class
