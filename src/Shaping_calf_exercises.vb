''' <summary>
''' Opens exercise and sheet forms through form variables kept outside this class, so every form
''' opened here is shared with other code that uses the same variable. Each click on the workout
''' wizard menu item replaces it with a fresh instance, while every other form is created on its
''' first click and reused afterwards.
''' </summary>
Public Class shaping_calf_exercises

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If frmWorkoutWizard Is Nothing Then
            frmWorkoutWizard = New WorkoutWizard
        Else
            ' An existing wizard is closed before the variable is replaced, so a click never
            ' brings back the earlier wizard's state.
            frmWorkoutWizard.Close()
            frmWorkoutWizard = New WorkoutWizard
        End If
        frmWorkoutWizard.Show()
    End Sub

    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button138.Click
        ' Created only while the shared variable is still Nothing; later clicks call Show on the
        ' same object instead of opening a second copy.
        If frmStanding_Calf_Raises Is Nothing Then
            frmStanding_Calf_Raises = New Standing_Calf_Raises
        End If
        frmStanding_Calf_Raises.Show()
    End Sub

    Private Sub Button140_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button140.Click
        If frmSeated_Calf_Raises Is Nothing Then
            frmSeated_Calf_Raises = New Seated_Calf_Raises
        End If
        frmSeated_Calf_Raises.Show()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' The picture boxes use the same create-once pattern as the buttons.
        If frmStanding_Calf_Raises_Sheet Is Nothing Then
            frmStanding_Calf_Raises_Sheet = New Standing_Calf_Raises_Sheet
        End If
        frmStanding_Calf_Raises_Sheet.Show()

    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        If frmSeated_Calf_Raises_Sheet Is Nothing Then
            frmSeated_Calf_Raises_Sheet = New Seated_Calf_Raises_Sheet
        End If
        frmSeated_Calf_Raises_Sheet.Show()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If frmcalf_exercises_all Is Nothing Then
            frmcalf_exercises_all = New calf_exercises_all
        End If
        frmcalf_exercises_all.Show()
    End Sub
End Class
