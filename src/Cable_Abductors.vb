' Plays an animated GIF in a custom AnimateCtl control on a form and lets menus and picture boxes
' switch between content panels. The constructor loads the first GIF and adds the control, and the
' Load handler starts it playing. The field viewcounter records which of two GIFs is loaded:
' menuItem5 swaps the bitmap and flips it, and menuItem1 reads it to restart playback. The other
' handlers only bring one panel in front of the rest, or hide the form.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Reflection

Public Class Cable_Abductors

	Dim AnimCtl As AnimateCtl
	Dim delay2 As Integer = 400
	Dim fw1 As Integer = 235
	Dim fw2 As Integer = 235
	Dim viewcounter As Integer = 0
	Dim formDisplayCounter As Integer = 0
   ''' <summary>
   ''' Directory of the executing assembly's first module; the GIFs are opened relative to it, so
   ''' they must sit beside the executable. Field initializers run before the constructor body, so
   ''' this is already set when the first bitmap loads.
   ''' </summary>
   Dim strAppDir As String = Path.GetDirectoryName([Assembly].GetExecutingAssembly.GetModules()(0).FullyQualifiedName)

	Public Sub New()
		MyBase.New()

      'This call is required by the Windows Form Designer.
		InitializeComponent()
      'Add any initialization after the InitializeComponent() call

      AnimCtl = New AnimateCtl
      AnimCtl.Bitmap = New Bitmap(strAppDir & "/cable_abductors_on_new_sb.gif")
      ' Adding the control to Controls makes the form draw it; its position is set each time
      ' playback starts.
      Me.Controls.Add(AnimCtl)


	End Sub

	Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
		animCtl.StopAnimation()
	End Sub
	Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
		animCtl.slowAnimation()
	End Sub
	''' <summary>
	''' Restarts playback of whichever GIF is loaded, using fw1 for the first (viewcounter 0) and
	''' fw2 otherwise.
	''' </summary>
	Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem1a.Click
		If viewcounter = 0 Then
			animCtl.Location = New System.Drawing.Point(5, 15)
			animCtl.StartAnimation(fw1, delay2, 30)       ' coord, delay,position count.
		Else
			animCtl.Location = New System.Drawing.Point(5, 15)
			animCtl.StartAnimation(fw2, delay2, 30)       ' coord, delay,position count.
		End If


	End Sub
   ''' <summary>
   ''' Toggles between the two GIFs: from 0 it loads the second file and sets viewcounter to 1, and
   ''' from 1 it reloads the first file and resets to 0.
   ''' </summary>
   Public Sub menuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem5a.Click
      If viewcounter = 0 Then
         animCtl.Bitmap = New Bitmap(strAppDir + "/cable_abductors_on2_new_sb.gif")
         animCtl.Location = New System.Drawing.Point(5, 15)
         animCtl.StartAnimation(fw2, delay2, 30)       ' coord, delay,position count.
         viewcounter = viewcounter + 1
      Else
         animCtl.Bitmap = New Bitmap(strAppDir + "/cable_abductors_on_new_sb.gif")
         animCtl.Location = New System.Drawing.Point(5, 15)
         animCtl.StartAnimation(fw1, delay2, 30)       ' coord, delay,position count.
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
		Dim nMuscleTest As Integer

		nMuscleTest = 1

	End Sub

	Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
		Me.Hide()

	End Sub

	Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
		animCtl.Location = New System.Drawing.Point(5, 15)
		animCtl.StartAnimation(fw1, delay2, 30)
	End Sub


	''' <summary>
	''' Starts the first GIF as soon as the form loads, so viewcounter 0 matches what is playing.
	''' </summary>
	Private Sub Form_demo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		animCtl.Location = New System.Drawing.Point(5, 15)
		animCtl.StartAnimation(fw1, delay2, 30)

	End Sub

   ''' <summary>
   ''' PictureBox5 and PictureBox6 page forward and back between the two performance panels, and
   ''' PictureBox3 and PictureBox4 do the same for the start-position panels.
   ''' </summary>
   Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
      performance_p2.BringToFront()

   End Sub

   Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
      performance_p1.BringToFront()

   End Sub

   Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click

      start_position_p2.BringToFront()
   End Sub

   Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click


      start_position_p1.BringToFront()

   End Sub
End Class
