''' <summary>
''' Basic Routine page of the muscle gain splits. Each exercise button opens its demonstration,
''' each worksheet picture its journal sheet, and Show All the muscle group's exercise list.
''' </summary>
Public Class quad_exercises
    ''' <summary>
    ''' Home never reuses the start screen. If a WorkoutWizard already exists it is closed and
    ''' replaced, so each tap shows a newly built one. The exercise and sheet buttons below reuse
    ''' their screens instead.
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
    ''' Squats is created on the first tap only. Later taps call Show on the instance held in the
    ''' shared frmSquats field, which quad_exercises_all also sets, so both pages open the same
    ''' screen.
    ''' </summary>
    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button138.Click
        If (frmSquats Is Nothing) Then
            frmSquats = New Squats()
        End If
        frmSquats.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If (frmLeg_Extensions Is Nothing) Then
            frmLeg_Extensions = New Leg_Extensions()
        End If
        frmLeg_Extensions.Show()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        If (frmSquats_Sheet Is Nothing) Then
            frmSquats_Sheet = New Squats_Sheet()
        End If
        frmSquats_Sheet.Show()
    End Sub

    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        If (frmLeg_Extensions_Sheet Is Nothing) Then
            frmLeg_Extensions_Sheet = New Leg_Extensions_Sheet()
        End If
        frmLeg_Extensions_Sheet.Show()
    End Sub

    ''' <summary>
    ''' Show All opens page 1 of the quadriceps list. Page 2 is reached from that page's own link,
    ''' not from here.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If (frmquad_exercises_all Is Nothing) Then
            frmquad_exercises_all = New quad_exercises_all()
        End If
        frmquad_exercises_all.Show()
    End Sub
End Class
