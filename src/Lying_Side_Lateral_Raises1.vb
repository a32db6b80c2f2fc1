' Shows an animated exercise demo and lets the user switch between two animation views and several
' info panels. The constructor loads the first GIF from the executable's folder into an AnimateCtl
' and adds it to the form, and Load starts it playing. The view toggle swaps the bitmap and uses
' viewcounter to choose fw1 or fw2. Other menu items and picture boxes bring panels to the front
' or hide the form.
Partial Public Class Lying_Side_Lateral_Raises
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' VB runs field initializers after MyBase.New and before the rest of this body, so
        ' strAppDir is already set when the bitmap path is built.
        animCtl = New AnimateCtl
        animCtl.Bitmap = _
            New Bitmap(strAppDir + "/lying_side_lateral_raise_on_sb.gif")
        Me.Controls.Add(CType(animCtl, control))

    End Sub

    Private animCtl As AnimateCtl
    Dim delay2 As Integer = 300

    Dim fw1 As Integer = 235
    Dim fw2 As Integer = 235
    ''' <summary>
    ''' Only ever 0 or 1 here: menuItem5 adds one only from 0 and otherwise resets it to 0.
    ''' </summary>
    Dim viewcounter As Integer = 0
    Dim formDisplayCounter As Integer = 0
    ''' <summary>
    ''' Folder of the running assembly's first module, so the GIFs are found beside the executable
    ''' whatever the working directory is.
    ''' </summary>
    Dim strAppDir As String = _
       System.IO.Path.GetDirectoryName( _
       System.Reflection.Assembly.GetExecutingAssembly().GetModules()(0).FullyQualifiedName)

    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
        animCtl.StopAnimation()

    End Sub

    Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        animCtl.slowAnimation()

    End Sub

    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem1a.Click

        ' Restarts the current view without reloading the bitmap, passing the fw value that
        ' matches the loaded GIF.
        If viewcounter = 0 Then
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 400, 30)
        Else
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 400, 30)
        End If


    End Sub

    Sub menuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem5a.Click
        ' Toggle trace: at 0 it loads the on2 GIF, starts with fw2 and sets 1; at 1 it reloads the
        ' first GIF, starts with fw1 and returns to 0.
        If viewcounter = 0 Then

            animCtl.Bitmap = New Bitmap(strAppDir + "/lying_side_lateral_raise_on2_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 400, 30)
            viewcounter += 1

        Else
            animCtl.Bitmap = _
            New Bitmap(strAppDir + "/lying_side_lateral_raise_on_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 400, 30)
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
        Dim i As Integer
        i = 1
    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Hide keeps the form instance and its viewcounter, so it can be shown again in the same
        ' state.
        Me.Hide()
    End Sub


    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 400, 30)
    End Sub

    ''' <summary>
    ''' Starts with fw1 because the constructor loaded the first GIF and viewcounter starts at 0.
    ''' </summary>
    Private Sub Form_demo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 400, 30)
    End Sub

    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        performance_p2.BringToFront()
    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        performance_p1.BringToFront()
    End Sub
End Class
