' Shows an exercise demo form that loops an animated GIF in an AnimateCtl created in the
' constructor, and lets menu items start, stop, slow or swap that animation. The constructor must
' run before any animation handler, since those handlers use animCtl. menuItem5 alternates between
' two GIF files and records which one is loaded in viewcounter, and menuItem1 restarts whichever
' is current. Other menu items and picture boxes switch instruction panels by bringing one to the
' front.
Partial Public Class Dumbbell_Shrugs

  Inherits System.Windows.Forms.Form

    Private animCtl As AnimateCtl
    Dim delay2 As Integer = 300
    ''' <summary>
    ''' fw1 goes with the first GIF and fw2 with the second as the first StartAnimation argument;
    ''' both are 235, so swapping views leaves that argument unchanged.
    ''' </summary>
    Dim fw1 As Integer = 235
    Dim fw2 As Integer = 235
    ''' <summary>
    ''' 0 while the first GIF is loaded, 1 after menuItem5 swaps to the second; only menuItem5
    ''' changes it.
    ''' </summary>
    Dim viewcounter As Integer = 0
    Dim formDisplayCounter As Integer = 0
    ''' <summary>
    ''' Directory of the running assembly's first module, so the GIF paths resolve beside the
    ''' executable rather than against the working directory.
    ''' </summary>
    Dim strAppDir As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)

 Public Sub New()

  MyBase.New()

  'This call is required by the Windows Form Designer.
  InitializeComponent()

  ' Create the animation control, set its Bitmap property,
  ' and add it to the form.
  Me.animCtl = New AnimateCtl()
  ' The Bitmap constructor throws if the file is missing, so the form cannot be built without this
  ' GIF.
  animCtl.Bitmap = New Bitmap(strAppDir + "/dumbbell_shrugs_on_new_sb.gif")

  Me.Controls.Add(Me.animCtl)

 End Sub

    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
        Me.animCtl.StopAnimation()
    End Sub

    Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        Me.animCtl.slowAnimation()
    End Sub
    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem1a.Click

        ' Restarts the currently loaded GIF without reloading it; the branch only picks the
        ' matching width argument.
        If viewcounter = 0 Then
            Me.animCtl.Location = New Point(5, 15)
            Me.animCtl.StartAnimation(fw1, 300, 30)
        Else
            Me.animCtl.Location = New Point(5, 15)
            Me.animCtl.StartAnimation(fw2, 300, 30)
        End If
    End Sub
    Public Sub menuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem5a.Click
        ' Toggle: from 0 it loads the second GIF and sets viewcounter to 1, from 1 it reloads the
        ' first and resets to 0, so repeated clicks alternate.
        If viewcounter = 0 Then
            Me.animCtl.Bitmap = New Bitmap(strAppDir + "/dumbbell_shrugs_on_new2_sb.gif")
            Me.animCtl.Location = New Point(5, 15)
            Me.animCtl.StartAnimation(fw2, 300, 30)
            viewcounter = viewcounter + 1
        Else
            Me.animCtl.Bitmap = New Bitmap(strAppDir + "/dumbbell_shrugs_on_new_sb.gif")
            Me.animCtl.Location = New Point(5, 15)
            Me.animCtl.StartAnimation(fw1, 300, 30)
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
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Hides rather than closes, so the form instance and its fields remain.
        Me.Hide()
    End Sub
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.animCtl.Location = New Point(5, 15)
        Me.animCtl.StartAnimation(fw1, 300, 30)
    End Sub


    ''' <summary>
    ''' Starts the first GIF on load with the same location and arguments menuItem1 uses in view 0.
    ''' </summary>
    Private Sub Form_demo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.animCtl.Location = New Point(5, 15)
        Me.animCtl.StartAnimation(fw1, 300, 30)
    End Sub


    ''' <summary>
    ''' PictureBox5 and PictureBox6 page between the two performance panels, as PictureBox3 and
    ''' PictureBox4 do for the start-position panels.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        Me.performance_p2.BringToFront()
    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        Me.performance_p1.BringToFront()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Me.start_position_p2.BringToFront()
    End Sub

    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        Me.start_position_p1.BringToFront()
    End Sub
End Class
