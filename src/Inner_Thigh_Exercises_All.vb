''' <summary>
''' Opens other forms from an inner-thigh exercise list through shared references kept in
''' formTracker. The main-menu item always replaces the WorkoutWizard with a new one, while the
''' button and picture box create their forms only when the reference is Nothing and reuse it
''' afterwards.
''' </summary>
Public Class Inner_Thigh_Exercises_All

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' GO TO MAIN MENU
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else
            ' The old wizard is closed before the field is pointed at the new instance.
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub

    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button138.Click
        ' CABLE ADDUCTORS
        If formTracker.frmCable_Adductors Is Nothing Then
            formTracker.frmCable_Adductors = New Cable_Adductors
        End If
        formTracker.frmCable_Adductors.Show()
    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' CABLE ADDUCTORS
        If formTracker.frmCable_Adductors_Sheet Is Nothing Then
            formTracker.frmCable_Adductors_Sheet = New Cable_Adductors_Sheet
        End If
        formTracker.frmCable_Adductors_Sheet.Show()
    End Sub
End Class
