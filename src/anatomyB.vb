''' <summary>
''' Anatomy Chart, back view. The chart picture is a blank placeholder; each muscle group is a
''' button that opens its exercise list page, and Front View opens the front of the chart.
''' </summary>
Public Class anatomyB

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
        'Traps
        If frmTraps_Exercises_All Is Nothing Then
            frmTraps_Exercises_All = New Traps_Exercises_All()
        End If
        frmTraps_Exercises_All.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'Lats
        If frmLat_Exercises_All Is Nothing Then
            frmLat_Exercises_All = New Lat_Exercises_All()
        End If
        frmLat_Exercises_All.Show()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        'Midback
        If frmMidback_Exercises_All Is Nothing Then
            frmMidback_Exercises_All = New Midback_Exercises_All()
        End If
        frmMidback_Exercises_All.Show()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        'Lower Back
        If frmLower_Back_Exercises_All Is Nothing Then
            frmLower_Back_Exercises_All = New Lower_Back_Exercises_All()
        End If
        frmLower_Back_Exercises_All.Show()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        'Triceps
        If frmTricep_Exercises_All Is Nothing Then
            frmTricep_Exercises_All = New Tricep_Exercises_All()
        End If
        frmTricep_Exercises_All.Show()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        'Glutes
        If frmGlute_Exercises_All Is Nothing Then
            frmGlute_Exercises_All = New Glute_Exercises_All()
        End If
        frmGlute_Exercises_All.Show()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        'Hamstrings
        If frmHamstrings_Exercises_All Is Nothing Then
            frmHamstrings_Exercises_All = New Hamstring_Exercises_All()
        End If
        frmHamstrings_Exercises_All.Show()
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        'Calves
        If frmcalf_exercises_all Is Nothing Then
            frmcalf_exercises_all = New calf_exercises_all()
        End If
        frmcalf_exercises_all.Show()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        'Front View
        If frmanatomy Is Nothing Then
            frmanatomy = New anatomy()
        End If
        Me.Hide()
        frmanatomy.Show()
    End Sub

End Class
