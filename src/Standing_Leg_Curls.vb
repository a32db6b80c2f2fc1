''' <summary>
''' A form that plays an animated exercise GIF through an AnimateCtl and lets menu items and picture
''' boxes change what is shown. Loading the form places the control at (5, 15) and starts the first
''' GIF. Menu items stop, slow or restart it, and one swaps between two GIF files, with viewcounter
''' tracking which file is loaded. Other handlers raise named panels to the top of the z-order, and
''' PictureBox1 hides the form.
''' </summary>
Public Class Standing_Leg_Curls

  Dim animCtl As AnimateCtl
  Dim delay2 As Integer = 400
  Dim fw1 As Integer = 235
  Dim fw2 As Integer = 235
  Dim viewcounter As Integer = 0
  Dim formDisplayCounter As Integer = 0
  ''' <summary>
  ''' The folder comes from the executing assembly's first module, so the GIFs are looked up beside
  ''' the program file rather than in the current working directory.
  ''' </summary>
  Dim strAppDir As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)

    Public Sub New()
        MyBase.New()
        InitializeComponent()

        ' The control gets its bitmap and joins Controls here, but it is not started yet;
        ' Form_demo_Load positions and starts it once the form loads.
        animCtl = New AnimateCtl
        animCtl.Bitmap = New Bitmap(strAppDir + "/standing_legcurls_on_new_sb.gif")
        Me.Controls.Add(animCtl)
    End Sub
  Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
    Me.animCtl.StopAnimation()
  End Sub

  Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
    Me.animCtl.slowAnimation()
  End Sub
  Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem1a.Click
    ' viewcounter 0 means the first GIF is loaded, so the restart passes fw1; otherwise it passes
    ' fw2. Both hold 235 as declared, so both branches pass the same first argument.
    If viewcounter = 0 Then
      animCtl.Location = New Point(5, 15)
      animCtl.StartAnimation(fw1, 400, 30)
    Else
      animCtl.Location = New Point(5, 15)
      animCtl.StartAnimation(fw2, 400, 30)
    End If
  End Sub

  Public Sub menuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem5a.Click
    ' Each click flips the state: from 0 it loads the second GIF and sets 1, and from 1 it reloads
    ' the first and resets to 0, so two clicks return to the start.
    If viewcounter = 0 Then
      animCtl.Bitmap = New Bitmap(strAppDir + "/standing_legcurls_on_new2_sb.gif")
      animCtl.Location = New Point(5, 15)
      animCtl.StartAnimation(fw2, 400, 30)
      viewcounter += 1
    Else
      animCtl.Bitmap = New Bitmap(strAppDir + "/standing_legcurls_on_new_sb.gif")
      animCtl.Location = New Point(5, 15)
      animCtl.StartAnimation(fw1, 400, 30)
      viewcounter = 0
    End If
  End Sub
  Private Sub menuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem10a.Click
    ' BringToFront only changes z-order, so the chosen panel covers the others while they stay
    ' loaded.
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
    Dim menuItem_barbuttonpressed As Integer = 1

  End Sub
  Private Sub PictureBox1_Clicked(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles PictureBox1.Click
    ' Hide keeps this instance, with its viewcounter and animation state, for a later Show.
    Me.Hide()
  End Sub
  Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
    animCtl.Location = New Point(5, 15)
    animCtl.StartAnimation(fw1, 400, 30)
  End Sub
  Private Sub Form_demo_Load(ByVal sender As Object, _
   ByVal e As System.EventArgs) Handles MyBase.Load
    animCtl.Location = New Point(5, 15)
    animCtl.StartAnimation(fw1, 400, 30)
  End Sub
  Private Sub PictureBox5_Clicked(ByVal sender As System.Object, _
     ByVal e As System.EventArgs) Handles PictureBox5.Click
    performance_p2.BringToFront()
  End Sub
  Private Sub PictureBox6_Clicked(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles PictureBox6.Click
    performance_p1.BringToFront()
  End Sub
  Private Sub PictureBox3_Clicked(ByVal sender As System.Object, _
   ByVal e As System.EventArgs) Handles PictureBox3.Click
    start_position_p2.BringToFront()
  End Sub
  Private Sub PictureBox7_Clicked(ByVal sender As System.Object, _
   ByVal e As System.EventArgs) Handles PictureBox7.Click
    start_position_p1.BringToFront()
  End Sub

  Private Sub PictureBox4_Clicked(ByVal sender As System.Object, _
  ByVal e As System.EventArgs) Handles PictureBox4.Click
    performance_p3.BringToFront()
  End Sub

  Private Sub PictureBox2_Clicked(ByVal sender As System.Object, _
 ByVal e As System.EventArgs) Handles PictureBox2.Click
    performance_p2.BringToFront()
  End Sub
End Class
