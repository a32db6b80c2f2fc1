''' <summary>
''' Opens related forms from buttons, picture boxes and a menu item, with each form stored in a
''' field reached through formTracker so that every part of the program that uses that field sees
''' the same instance. Most handlers create their form only when the field is still Nothing and then
''' call Show, so a later click shows the stored form again rather than building another copy. The
''' workout wizard handler instead closes any stored wizard and replaces it before showing it.
''' </summary>
Public Class gmv_Hamstring_Exercises
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub 'New

#End Region

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        ' Unlike the other handlers, an existing wizard is closed and discarded, so every click
        ' shows a freshly constructed wizard instead of the one the user last left.
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If formTracker.frmmusclegain Is Nothing Then
            formTracker.frmmusclegain = New musclegain
        End If
        formTracker.frmmusclegain.Show()
    End Sub

    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button138.Click
        ' The Nothing check keeps one Leg_Curls form per formTracker field, and repeated clicks
        ' show that same form.
        If formTracker.frmLeg_Curls Is Nothing Then
            formTracker.frmLeg_Curls = New Leg_Curls
        End If
        formTracker.frmLeg_Curls.Show()
    End Sub

    Private Sub Button140_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button140.Click
        If formTracker.frmStiff_Legged_Deadlifts Is Nothing Then
            formTracker.frmStiff_Legged_Deadlifts = New Stiff_Legged_Deadlifts
        End If
        formTracker.frmStiff_Legged_Deadlifts.Show()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' Picture box clicks open the sheet forms, using the same create-once-then-show pattern as
        ' the buttons.
        If formTracker.frmStiff_Legged_Deadlifts_Sheet Is Nothing Then
            formTracker.frmStiff_Legged_Deadlifts_Sheet = New Stiff_Legged_Deadlifts_Sheet
        End If
        formTracker.frmStiff_Legged_Deadlifts_Sheet.Show()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        If formTracker.frmLeg_Curls_Sheet Is Nothing Then
            formTracker.frmLeg_Curls_Sheet = New Leg_Curls_Sheet
        End If
        formTracker.frmLeg_Curls_Sheet.Show()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If formTracker.frmHamstrings_Exercises_All Is Nothing Then
            formTracker.frmHamstrings_Exercises_All = New Hamstring_Exercises_All
        End If
        formTracker.frmHamstrings_Exercises_All.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The help form follows the same pattern, so it is built on the first click only.
        If formTracker.frmhelp_gmv Is Nothing Then
            formTracker.frmhelp_gmv = New help_gmv
        End If
        formTracker.frmhelp_gmv.Show()
    End Sub
End Class
