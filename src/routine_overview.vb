''' <summary>
''' Routine Overview: read-only text on the Basic, German Volume Training, Supersets and Shaping
''' and Toning routines, as their routine pages show them. The routine pages open it through
''' formTracker.frmroutine_overview.
''' </summary>
Public Class routine_overview

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Same close-and-recreate pattern as the routine pages: the home form is rebuilt on every
        ' tap.
        If frmWorkoutWizard Is Nothing Then
            frmWorkoutWizard = New WorkoutWizard()
        Else
            frmWorkoutWizard.Close()
            frmWorkoutWizard = New WorkoutWizard()
        End If
        frmWorkoutWizard.Show()
    End Sub

End Class
