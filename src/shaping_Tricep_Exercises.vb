''' <summary>
''' Navigation form for triceps exercises: a menu item, buttons and picture boxes each open another
''' form. Every form opened here is kept in a field of formTracker, so the other handlers reuse the
''' instance already stored there. Only the workout wizard is handled differently, since it is
''' closed and rebuilt on each click.
''' </summary>
Public Class shaping_Tricep_Exercises
    Inherits System.Windows.Forms.Form


    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If (formTracker.frmWorkoutWizard Is Nothing) Then
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else
            ' The old wizard is closed before its field is replaced; otherwise it would stay on
            ' screen beside the new one and no longer be reachable through formTracker.
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub

    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button138.Click
        ' A form is created only when the field is Nothing, so later clicks show the same stored
        ' instance instead of opening duplicates.
        If (formTracker.frmCable_Pull_Downs Is Nothing) Then
            formTracker.frmCable_Pull_Downs = New Cable_Pull_Downs
        End If
        formTracker.frmCable_Pull_Downs.Show()

    End Sub

    Private Sub Button140_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button140.Click
        If (formTracker.frmBarbell_Extensions Is Nothing) Then
            formTracker.frmBarbell_Extensions = New Barbell_Extensions
        End If
        formTracker.frmBarbell_Extensions.Show()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox2.Click
        If (formTracker.frmReverse_Grip_Pull_Downs_Sheet Is Nothing) Then
            formTracker.frmReverse_Grip_Pull_Downs_Sheet = New Reverse_Grip_Pull_Downs_Sheet
        End If
        formTracker.frmReverse_Grip_Pull_Downs_Sheet.Show()
    End Sub


    Private Sub PictureBox3_Clicked(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox3.Click
        If (formTracker.frmBarbell_Extensions_Sheet Is Nothing) Then
            formTracker.frmBarbell_Extensions_Sheet = New Barbell_Extensions_Sheet
        End If
        formTracker.frmBarbell_Extensions_Sheet.Show()
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Show the triceps exercise list
        If (formTracker.frmTricep_Exercises_All Is Nothing) Then
            formTracker.frmTricep_Exercises_All = New Tricep_Exercises_All
        End If
        formTracker.frmTricep_Exercises_All.Show()
    End Sub
End Class
