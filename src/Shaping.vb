''' <summary>
''' Navigation form for shaping workouts: each click handler opens another form and keeps it in a
''' shared formTracker field so later clicks reuse it, while the workout wizard is rebuilt on every
''' click.
''' </summary>
Public Class shaping

    Private Sub MenuItem1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Any existing wizard is closed and replaced, so each click shows a fresh wizard rather
        ' than one carrying earlier state.
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The form is created only on the first click; later clicks show the same stored instance.
        If formTracker.frmshaping_fullbody Is Nothing Then
            formTracker.frmshaping_fullbody = New shaping_fullbody()
        End If
        formTracker.frmshaping_fullbody.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If formTracker.frmlower_body Is Nothing Then
            formTracker.frmlower_body = New lower_body()
        End If
        formTracker.frmlower_body.Show()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If formTracker.frmlower_abs Is Nothing Then
            formTracker.frmlower_abs = New lower_abs()
        End If
        formTracker.frmlower_abs.Show()
    End Sub

End Class
