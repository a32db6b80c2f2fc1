''' <summary>
''' A menu of navigation handlers for hamstring superset exercises, each opening another form whose
''' single instance is held in a field of formTracker. Most handlers create the target form only
''' while its field is Nothing and then show it, so repeated clicks reuse one shared window. The
''' menu handler instead closes any existing wizard and stores a new one.
''' </summary>
Public Class supersets_Hamstring_Exercises

    Public Sub New()
        ' InitializeComponent must follow the base constructor so the controls the Handles clauses
        ' below refer to exist once the form is built.
        MyBase.New()
        InitializeComponent()
    End Sub


    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If
        formTracker.frmWorkoutWizard.Show()

    End Sub



    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button138.Click
        ' The form is created only on first use; every later click shows the same instance from
        ' formTracker, and the handlers below repeat this pattern for their own fields.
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

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        If formTracker.frmStiff_Legged_Deadlifts_Sheet Is Nothing Then
            formTracker.frmStiff_Legged_Deadlifts_Sheet = New Stiff_Legged_Deadlifts_Sheet
        End If
        formTracker.frmStiff_Legged_Deadlifts_Sheet.Show()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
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
        If formTracker.frmhelp_supersets Is Nothing Then
            formTracker.frmhelp_supersets = New help_supersets
        End If
        formTracker.frmhelp_supersets.Show()
    End Sub
End Class
