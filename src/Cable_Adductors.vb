' A form that plays an animated GIF through an AnimateCtl and lets menu items start, stop, slow or
' restart it, or switch between two GIF files. It also brings one of several description panels to
' the front. The field viewcounter records which GIF is loaded, so restarts pass the frame width
' that belongs to that file. The constructor must load the first bitmap and add the control before
' Load starts the animation.
Imports System
Imports System.IO
Imports System.Data.SqlServerCe
Imports Microsoft.VisualBasic
Imports Microsoft.win32
Imports System.Drawing
Imports System.Drawing.Image
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Reflection

Partial Public Class Cable_Adductors
    Inherits System.Windows.Forms.Form

    Private animCtl As AnimateCtl
    Private delay2 As Integer = 400
    Private fw1 As Integer = 235
    Private fw2 As Integer = 235
    ''' <summary>
    ''' Holds only 0 or 1: 0 while the first GIF is loaded, 1 after menuItem5 switches to the
    ''' second.
    ''' </summary>
    Private viewcounter As Integer = 0
    Private formDisplayCounter As Integer = 0
    ''' <summary>
    ''' The path is taken from the first module's file, so the GIFs are found beside the executable
    ''' whatever the working directory is.
    ''' </summary>
    Private strAppDir As String = Path.GetDirectoryName([Assembly].GetExecutingAssembly.GetModules()(0).FullyQualifiedName)

    Public Sub New()
        MyBase.New()
        InitializeComponent()

        animCtl = New AnimateCtl
        ' A missing GIF makes the Bitmap constructor throw, so the form cannot be built without
        ' this file in strAppDir.
        animCtl.Bitmap = New Bitmap(strAppDir & "/cable_adductors_on_new_sb.gif")



        Me.Controls.Add(animCtl)


    End Sub

    Private Sub menuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem3a.Click
        animCtl.StopAnimation()

    End Sub

    Private Sub menuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem4a.Click
        animCtl.slowAnimation()
    End Sub


    Private Sub menuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem1a.Click
        ' Restarts with the width that matches the loaded file; fw1 and fw2 are both 235, so both
        ' branches currently make the same call.
        If viewcounter = 0 Then
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 400, 30)
        Else
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 400, 30)
        End If


    End Sub 'menuItem1_Click

    Sub menuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem5a.Click
        ' Toggles the view: from 0 it loads the second GIF and sets 1, and a second click restores
        ' the first GIF and sets 0.
        If viewcounter = 0 Then
            animCtl.Bitmap = New Bitmap(strAppDir & "/cable_adductors_on_new2_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw2, 400, 30)
            viewcounter = viewcounter + 1
        Else
            animCtl.Bitmap = New Bitmap(strAppDir & "/cable_adductors_on_new_sb.gif")
            animCtl.Location = New Point(5, 15)
            animCtl.StartAnimation(fw1, 400, 30)
            viewcounter = 0
        End If
    End Sub
    Private Sub menuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem10a.Click
        ' BringToFront changes only the z-order, so the chosen panel covers the others that share
        ' its area.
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
        ' Hide keeps the form instance, so if it is shown again viewcounter and the loaded GIF are
        ' unchanged.
        Me.Hide()
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        animCtl.Location = New Point(5, 15)
        animCtl.StartAnimation(fw1, 400, 30)
    End Sub


    Private Sub Form_demo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        animCtl.Location = New Point(5, 15)
        ' Starts with fw1 because viewcounter is still 0 and the first GIF is loaded.
        animCtl.StartAnimation(fw1, 400, 30)

    End Sub

    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        ' PictureBox5 and PictureBox6 page forward and back between the two performance panels.
        performance_p2.BringToFront()
    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        performance_p1.BringToFront()
    End Sub
End Class
