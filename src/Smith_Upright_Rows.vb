' A Windows form that plays a strip of exercise images in an AnimateCtl and switches between
' overlaid text panels. The constructor loads the first strip from the executable's directory and
' adds the control, and Load starts it with fw1. viewcounter tracks which of two strips is loaded,
' so the start and change-view menu items pass the frame value that belongs to that strip. Menu
' items and picture boxes only raise the matching panel with BringToFront.
Imports System.ComponentModel
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Reflection


Public Class Smith_Upright_Rows

    'Initialize Delays
    Dim delay2 As Integer = 400   
    ''' <summary>
    ''' fw1 pairs with the first strip and fw2 with the second as the first StartAnimation argument;
    ''' both are 235, so editing one only affects its own view.
    ''' </summary>
    Dim fw1 As Integer = 235
    Dim fw2 As Integer = 235
    ''' <summary>
    ''' 0 means the first strip is loaded and 1 means the second, and only menuItem5_Click changes
    ''' it.
    ''' </summary>
    Dim viewcounter As Integer = 0
    Dim formDisplayCounter As integer = 0

    ''' <summary>
    ''' Built in the constructor rather than by the designer, so it already exists when Load and the
    ''' menu handlers use it.
    ''' </summary>
    Dim animCtl As AnimateCtl
    ''Application directory tracking
    Dim strAppDir As String = Path.GetDirectoryName(Assembly.GetExecutingAssembly. _
                         GetModules()(0).FullyQualifiedName)

	Sub New()
        MyBase.New()

        ' Required for Windows form Designer support
        InitializeComponent()

        ' Initialize the Animation control.
        animCtl = New AnimateCtl()

        ' Set the Bitmap for the control.
        ' Passing in a horizontal strip of images.
        animCtl.Bitmap = New Bitmap(strAppDir & "/smith_uprightrows_on_new_sb.gif")

        ' Add the AnimateCtl control to the form's 
        ' Controls collection.
        Controls.Add(animCtl)

        End Sub 'New

    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
        'stop animation method
        animCtl.StopAnimation()


    End Sub

    Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        'slow animation method
        animCtl.slowAnimation()
        
    End Sub

 
Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem1a.Click

        ' Restarts with the value for the strip that is loaded; after one view change viewcounter
        ' is 1, so fw2 goes with the second strip.
        If viewcounter = 0 Then
            'initiate animation
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 400, 30)

      Else
            'initiate animation
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 400, 30)

        End If

    End Sub
 'End sub start animation
 
 
 

    Public Sub menuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem5a.Click
        'change view of the angle


        If viewcounter = 0 Then
            'change the bitmap
            animCtl.Bitmap = New Bitmap(strAppDir & "/smith_uprightrows_on_new2_sb.gif")
            animCtl.Location = New Point(5, 15)
            'initiate animation
            animCtl.StartAnimation(fw2, 400, 30)
            ' Alternates the view. From 0 this branch loads the second strip and sets 1, and the
            ' next click takes the Else branch, reloads the first strip and sets 0.
            viewcounter += 1


        Else


 
            'change the bitmap
            animCtl.Bitmap = New Bitmap(strAppDir & "/smith_uprightrows_on_new_sb.gif")
            animCtl.Location = New Point(5, 15)
            'initiate animation
            animCtl.StartAnimation(fw1, 400, 30)
            viewcounter = 0
        End If

    End Sub
    'End sub ChangeView



    Private Sub menuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem10a.Click
        ' BringToFront moves the panel to the top of the form's z-order, so it draws above sibling
        ' controls in the same area.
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
        Dim i As Integer = 1
    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Hide keeps the form object and its animation control alive instead of disposing them as
        ' closing would.
        Me.Hide()

    End Sub

    Private Sub Button1_Click_1(ByVal sender As Object, ByVal e As EventArgs)
        'initiate animation
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 400, 30)

    End Sub


    Private Sub Form_demo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'initiate animation
        animCtl.Location = New Point(5, 15)
        ' The first strip is loaded in New and viewcounter starts at 0, so fw1 is the matching
        ' value here.
        animCtl.StartAnimation(fw1, 400, 30)

    End Sub
 
Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        ' PictureBox5 and PictureBox6 step between the two performance pages by raising one or the
        ' other.
        performance_p2.BringToFront()

    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        performance_p1.BringToFront()

    End Sub
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        ' PictureBox3 and PictureBox7 do the same for the two start position pages.
        start_position_p2.BringToFront()

    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        start_position_p2.BringToFront()

    End Sub
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        start_position_p1.BringToFront()
    End Sub

End Class
