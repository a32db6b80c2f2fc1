''' <summary>
''' Basic Routine page of the muscle gain splits. Each exercise button opens its demonstration,
''' each worksheet picture its journal sheet, and Show All the muscle group's exercise list.
''' </summary>
Public Class calf_exercises
    ''' <summary>
    ''' Tapping Home never reuses the home form: any existing one is closed and a fresh one is
    ''' created before showing, while every other handler here keeps and reshows its form.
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
        ' The form is created only on the first tap; later taps show the same instance held in the
        ' field again, so its state carries over between visits.
        If (frmStanding_Calf_Raises Is Nothing) Then
            frmStanding_Calf_Raises = New Standing_Calf_Raises()
        End If
        frmStanding_Calf_Raises.Show()
    End Sub

    Private Sub Button140_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button140.Click
        If (frmSeated_Calf_Raises Is Nothing) Then
            frmSeated_Calf_Raises = New Seated_Calf_Raises()
        End If
        frmSeated_Calf_Raises.Show()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' Worksheet pictures follow the same create-once rule as the exercise buttons, each
        ' keeping its own field apart from the demonstration form.
        If (frmStanding_Calf_Raises_Sheet Is Nothing) Then
            frmStanding_Calf_Raises_Sheet = New Standing_Calf_Raises_Sheet()
        End If
        frmStanding_Calf_Raises_Sheet.Show()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        If (frmSeated_Calf_Raises_Sheet Is Nothing) Then
            frmSeated_Calf_Raises_Sheet = New Seated_Calf_Raises_Sheet()
        End If
        frmSeated_Calf_Raises_Sheet.Show()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Show All opens the full list for the muscle group, which is also kept as a single
        ' instance.
        If (frmcalf_exercises_all Is Nothing) Then
            frmcalf_exercises_all = New calf_exercises_all()
        End If
        frmcalf_exercises_all.Show()
    End Sub
End Class
