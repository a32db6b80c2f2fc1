''' <summary>
''' A Windows Form that plays a strip-image animation in an AnimateCtl and lets the user page
''' through overlapping content panels. The constructor builds the animation control from an image
''' in the executable's folder, and the Load handler starts it. Menu handlers stop, slow, replay or
''' swap the animation, with viewcounter recording which of two images is loaded so each replay uses
''' the matching frame width. Menu items and picture boxes bring content panels to the front, and
''' one picture box hides the form.
''' </summary>
Public Class Hyperextensions

    Private animCtl As AnimateCtl
    ''' <summary>
    ''' viewcounter only ever holds 0 or 1: 0 while hyperextensions_on_sb.gif is loaded (played with
    ''' fw1), 1 while hyperextensions_on2_sb.gif is loaded (played with fw2).
    ''' </summary>
    Private delay2 As Int32 = 300, fw1 As Int32 = 235, fw2 As Int32 = 235, viewcounter As Int32 = 0, formDisplayCounter As Int32 = 0
    ''' <summary>
    ''' Field initializers run before the constructor body, so this folder is already set when the
    ''' first bitmap is loaded; every image path is this folder plus "/filename".
    ''' </summary>
    Dim strAppDir As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.GetModules()(0).FullyQualifiedName)

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        animCtl = New AnimateCtl
        ' The Bitmap constructor throws if the file is not found in that folder, so the form
        ' cannot be created without the image.
        animCtl.Bitmap = New System.Drawing.Bitmap(strAppDir & "/hyperextensions_on_sb.gif")
        Me.Controls.Add(animCtl)
    End Sub

#Region " Code from "

    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
        animCtl.StopAnimation()
    End Sub

    Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        animCtl.slowAnimation()
    End Sub

#End Region

#Region " Code from ANIMATE CLASS"


    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem1a.Click
        ' The two branches differ only in frame width, so the image already loaded replays with
        ' the width that belongs to it.
        If viewcounter = 0 Then
            animCtl.Location = New System.Drawing.Point(5, 15)
            animCtl.StartAnimation(fw1, 400, 30)
        Else
            animCtl.Location = New System.Drawing.Point(5, 15)

            animCtl.StartAnimation(fw2, 400, 30)
        End If
    End Sub

    Public Sub menuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem5a.Click

        ' Each click toggles the image, for example 0 loads the second image with fw2 and sets 1,
        ' and the next click loads the first image with fw1 and resets to 0.
        If viewcounter = 0 Then
            animCtl.Bitmap = New System.Drawing.Bitmap(strAppDir & "/hyperextensions_on2_sb.gif")
            animCtl.Location = New System.Drawing.Point(5, 15)
            animCtl.StartAnimation(fw2, 400, 30)
            viewcounter = viewcounter + 1
        Else
            animCtl.Bitmap = New System.Drawing.Bitmap(strAppDir & "/hyperextensions_on_sb.gif")
            animCtl.Location = New System.Drawing.Point(5, 15)
            animCtl.StartAnimation(fw1, 400, 30)
            viewcounter = 0
        End If

    End Sub

#End Region

#Region " Control Panel Code Begin"

    Private Sub menuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem10a.Click
        ' The panels share one area, so raising one by z-order is what shows it.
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
        Dim o As Int32 = 1
    End Sub



#End Region

#Region " back "


    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

        ' Hiding rather than closing keeps this instance, including the loaded image and
        ' viewcounter, for when it is shown again.
        Me.Hide()

    End Sub

#End Region

#Region " GO "

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)


        animCtl.Location = New System.Drawing.Point(5, 15)
        animCtl.StartAnimation(fw1, 400, 30)

    End Sub

#End Region

#Region " Trailer Begin "

    Private Sub Form_demo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' viewcounter starts at 0 and the constructor loaded the first image, so fw1 is the
        ' matching width here.
        animCtl.Location = New System.Drawing.Point(5, 15)
        animCtl.StartAnimation(fw1, 400, 30)


    End Sub

#End Region

#Region " different panels progression "

    ''' <summary>
    ''' These picture boxes serve as page buttons: 5 and 2 both show performance_p2, 4 shows
    ''' performance_p3, 6 returns to performance_p1, and 3 and 7 switch between the two
    ''' start_position pages.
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

    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        start_position_p1.BringToFront()
    End Sub

    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        performance_p3.BringToFront()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        performance_p2.BringToFront()
    End Sub

#End Region

End Class
