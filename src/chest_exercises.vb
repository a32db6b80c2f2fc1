''' <summary>
''' Basic Routine page of the muscle gain splits. Each exercise button opens its demonstration,
''' each worksheet picture its journal sheet, and Show All the muscle group's exercise list.
''' </summary>
Public Class chest_exercises
    ''' <summary>
    ''' Tapping Home always builds a new home form, closing any previous one first, so none of the
    ''' earlier home form's state survives.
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

    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button138.Click
        ' The null check makes this a create-once field: the first tap constructs the
        ' demonstration form and every later tap shows that same instance again.
        If (frmbenchPress Is Nothing) Then
            frmbenchPress = New benchPress()
        End If
        frmbenchPress.Show()
    End Sub

    Private Sub Button142_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button142.Click
        If (frmflyes Is Nothing) Then
            frmflyes = New flyes()
        End If
        frmflyes.Show()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' Each worksheet has its own field, so the bench press sheet and its demonstration are
        ' separate forms opened independently.
        If (frmBench_Press_Sheet Is Nothing) Then
            frmBench_Press_Sheet = New Bench_Press_Sheet()
        End If
        frmBench_Press_Sheet.Show()
    End Sub

    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        If (frmDumbbell_Flyes_Sheet Is Nothing) Then
            frmDumbbell_Flyes_Sheet = New Dumbbell_Flyes_Sheet()
        End If
        frmDumbbell_Flyes_Sheet.Show()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Show All keeps one list instance the same way the exercise buttons do.
        If (frmchest_exercises_all Is Nothing) Then
            frmchest_exercises_all = New chest_exercises_all()
        End If
        frmchest_exercises_all.Show()
    End Sub
End Class
