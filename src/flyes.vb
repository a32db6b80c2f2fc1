' A form that plays an animated image in a control it creates itself, and switches between content
' panels when menu items or picture boxes are clicked. The constructor loads the first image. The
' Load handler starts playback at a fixed spot. One menu item swaps between two images, and
' viewcounter records which image is loaded, so the replay item knows which width field to pass.
' The other handlers only raise panels to the front or hide the form.
Imports System.IO
Imports System.Reflection


Public Class flyes
	''' <summary>
	''' Built in the constructor rather than by the designer, so every handler that touches it
	''' relies on the constructor having run first.
	''' </summary>
	Private animCtl As AnimateCtl
	Private delay2 As Int32 = 300
		Private fw1 As Integer = 235
		Private fw2 As Integer = 235
		 ''' <summary>
		 ''' Holds 0 while flyes_on_sb.gif is loaded and 1 while flyes_on2_sb.gif is loaded; only
		 ''' menuItem5_Click changes it.
		 ''' </summary>
		 Private viewcounter As Integer = 0
		Dim formDisplayCounter As Integer = 0
		''' <summary>
		''' The images are found beside the file of the running assembly's first module, so the GIFs
		''' must be shipped next to the executable.
		''' </summary>
		Dim strAppDir As String = Path.GetDirectoryName(Assembly.GetExecutingAssembly().GetModules()(0).FullyQualifiedName)
			
		Public Sub New()
        MyBase.New()
        InitializeComponent()
		

  ' Runs after InitializeComponent so the control is added on top of the controls the designer has
  ' already placed.
  animCtl = New AnimateCtl
  animCtl.Bitmap = new Bitmap(strAppDir + "/flyes_on_sb.gif")
  Controls.Add(animCtl)
End Sub

	
		
	Private Sub menuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem3a.Click

		animCtl.StopAnimation()

	 
	End Sub
	
	Private Sub menuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem4a.Click

	 
	 animCtl.slowAnimation()
	End Sub
	
	Private Sub menuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem1a.Click


	    ' Replays the image that is already loaded without reloading it. viewcounter picks fw1 or
	    ' fw2, but both start at 235, so the first argument is 235 either way.
	    If viewcounter = 0 Then
      
      animCtl.Location = New Point(5, 15)
	
	 animCtl.StartAnimation(fw1,400,30)
     
        Else
	        animCtl.Location = New Point(5, 15)
	 animCtl.StartAnimation(fw2,400,30)
     
      
         
       End If
   
	End Sub
	
	Public Sub menuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem5a.Click
		
	   ' Toggles between the images. Starting at 0, a click loads flyes_on2_sb.gif with fw2 and
	   ' sets the counter to 1. The next click loads flyes_on_sb.gif with fw1 and sets it back to
	   ' 0.
	   If viewcounter = 0 Then
	
	           	
        animCtl.Bitmap = new Bitmap(strAppDir + "/flyes_on2_sb.gif")
		 animCtl.Location = New Point(5, 15)
		 animCtl.StartAnimation(fw2,400,30)
      
       viewcounter = viewcounter + 1
       Else
      animCtl.Bitmap = new Bitmap(strAppDir + "/flyes_on_sb.gif")
       animCtl.Location = New Point(5, 15)
         animCtl.StartAnimation(fw1,400,30)
          viewcounter = 0
       End If
				
	

         
	End Sub
	
	''' <summary>
	''' Each page is a panel shown by bringing it in front of the others; nothing is hidden or
	''' disposed.
	''' </summary>
	Private Sub menuItem10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem10a.Click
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
	
	Private Sub MenuItem11_Click(ByVal sender As Object, ByVal e As EventArgs)
		Dim x as Integer = 1

		
	End Sub
	
	''' <summary>
	''' Hide makes the form invisible without closing it, so its fields, including viewcounter, keep
	''' their values if it is shown again.
	''' </summary>
	Private Sub PictureBox1_Clicked(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox1.Click
Me.Hide()
  
	End Sub
	
	Private Sub Button1_Click_1(ByVal sender As Object, ByVal e As System.EventArgs)

	 animCtl.Location = New Point(5, 15)
	 animCtl.StartAnimation(fw1,400,30)
	End Sub
  
 
 
  
  
  ''' <summary>
  ''' Uses fw1, which matches the image loaded in the constructor.
  ''' </summary>
  Private Sub Form_demo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
  
  animCtl.Location = New Point(5, 15)
  animCtl.StartAnimation(fw1,400,30)
	
  End Sub
 

 
  
  ''' <summary>
  ''' The picture boxes come in pairs that flip between the p1 and p2 panels of each section.
  ''' </summary>
  Private Sub PictureBox5_Clicked(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox5.Click
    performance_p2.BringToFront()
  
 End Sub

 Private Sub PictureBox6_Clicked(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox6.Click
    performance_p1.BringToFront()
  
 End Sub
 
 Private Sub PictureBox3_Clicked(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox3.Click
    start_position_p2.BringToFront()
  
 End Sub
 
 Private Sub PictureBox4_Clicked(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox4.Click
    start_position_p1.BringToFront()
  
 End Sub
 Private Sub PictureBox7_Clicked(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox7.Click
    Panel_purpose_p2.BringToFront()
  
 End Sub
 
 Private Sub PictureBox2_Clicked(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox2.Click
    Panel_purpose_p1.BringToFront()
  
 End Sub
End Class
