''' <summary>
''' Anatomy Chart, front view. The chart picture is a blank placeholder; each muscle group is a
''' button that opens its exercise list page, and Back View opens the back of the chart.
''' </summary>
Public Class anatomy

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Same close-and-recreate pattern as the other screens: the home form is rebuilt on every
        ' tap.
        If frmWorkoutWizard Is Nothing Then
            frmWorkoutWizard = New WorkoutWizard()
        Else
            frmWorkoutWizard.Close()
            frmWorkoutWizard = New WorkoutWizard()
        End If
        frmWorkoutWizard.Show()
    End Sub

    ''' <summary>
    ''' Each list page keeps one shared instance, created on the first tap and shown again on
    ''' later taps.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Chest
        If frmchest_exercises_all Is Nothing Then
            frmchest_exercises_all = New chest_exercises_all()
        End If
        frmchest_exercises_all.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'Shoulders
        If frmshoulder_exercises_all Is Nothing Then
            frmshoulder_exercises_all = New shoulder_exercises_all()
        End If
        frmshoulder_exercises_all.Show()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        'Biceps
        If frmbicep_exercises_all Is Nothing Then
            frmbicep_exercises_all = New bicep_exercises_all()
        End If
        frmbicep_exercises_all.Show()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        'Forearms
        If frmForearm_Exercises_All Is Nothing Then
            frmForearm_Exercises_All = New Forearm_Exercises_All()
        End If
        frmForearm_Exercises_All.Show()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        'Abs
        If frmab_exercises_all Is Nothing Then
            frmab_exercises_all = New ab_exercises_all()
        End If
        frmab_exercises_all.Show()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        'Quadriceps
        If frmquad_exercises_all Is Nothing Then
            frmquad_exercises_all = New quad_exercises_all()
        End If
        frmquad_exercises_all.Show()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        'Inner Thighs
        If frmInner_Thigh_Exercises_All Is Nothing Then
            frmInner_Thigh_Exercises_All = New Inner_Thigh_Exercises_All()
        End If
        frmInner_Thigh_Exercises_All.Show()
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        'Outer Thighs
        If frmOuter_Thigh_Exercises_All Is Nothing Then
            frmOuter_Thigh_Exercises_All = New Outer_Thigh_Exercises_All()
        End If
        frmOuter_Thigh_Exercises_All.Show()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        'Calves
        If frmcalf_exercises_all Is Nothing Then
            frmcalf_exercises_all = New calf_exercises_all()
        End If
        frmcalf_exercises_all.Show()
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        'Back View
        If frmanatomyB Is Nothing Then
            frmanatomyB = New anatomyB()
        End If
        Me.Hide()
        frmanatomyB.Show()
    End Sub

End Class
