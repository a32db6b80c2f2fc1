''' <summary>
''' Basic Routine page of the muscle gain splits. Each exercise button opens its demonstration,
''' each worksheet picture its journal sheet, and Show All the muscle group's exercise list.
''' </summary>
Public Class Hamstring_Exercises
    ''' <summary>
    ''' Each tap closes any open wizard and shows a newly built one, so a wizard from an earlier tap
    ''' is never brought back.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If (frmWorkoutWizard Is Nothing) Then
            frmWorkoutWizard = New WorkoutWizard()
        Else
            frmWorkoutWizard.Close()
            frmWorkoutWizard = New WorkoutWizard()
        End If
        frmWorkoutWizard.Show()
    End Sub

    ''' <summary>
    ''' Button140 opens stiff-legged deadlifts and Button138 opens leg curls. Each demonstration is
    ''' created once and later shown from its stored field.
    ''' </summary>
    Private Sub Button140_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button140.Click
        If (frmStiff_Legged_Deadlifts Is Nothing) Then
            frmStiff_Legged_Deadlifts = New Stiff_Legged_Deadlifts()
        End If
        frmStiff_Legged_Deadlifts.Show()
    End Sub

    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button138.Click
        If (frmLeg_Curls Is Nothing) Then
            frmLeg_Curls = New Leg_Curls()
        End If
        frmLeg_Curls.Show()
    End Sub

    ''' <summary>
    ''' PictureBox2 is the deadlift worksheet and PictureBox3 the leg curl worksheet, and both
    ''' follow the same create-once rule.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        If (frmStiff_Legged_Deadlifts_Sheet Is Nothing) Then
            frmStiff_Legged_Deadlifts_Sheet = New Stiff_Legged_Deadlifts_Sheet()
        End If
        frmStiff_Legged_Deadlifts_Sheet.Show()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        If (frmLeg_Curls_Sheet Is Nothing) Then
            frmLeg_Curls_Sheet = New Leg_Curls_Sheet()
        End If
        frmLeg_Curls_Sheet.Show()
    End Sub

    ''' <summary>
    ''' The list is kept in frmHamstrings_Exercises_All. It holds five exercises, each with its own
    ''' worksheet, including the two on this page.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If (frmHamstrings_Exercises_All Is Nothing) Then
            frmHamstrings_Exercises_All = New Hamstring_Exercises_All()
        End If
        frmHamstrings_Exercises_All.Show()
    End Sub
End Class
