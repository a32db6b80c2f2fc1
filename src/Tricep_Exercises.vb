''' <summary>
''' Basic Routine page of the muscle gain splits. Each exercise button opens its demonstration,
''' each worksheet picture its journal sheet, and Show All the muscle group's exercise list.
''' </summary>
Public Class Tricep_Exercises
    ''' <summary>
    ''' Always ends with a fresh WorkoutWizard: an existing one is closed before it is replaced, so
    ''' repeated taps never leave two open and the home screen restarts from its initial state.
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
    ''' Button140 opens Barbell_Extensions; the form is built only on the first tap, and later taps
    ''' show that same instance again.
    ''' </summary>
    Private Sub Button140_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button140.Click
        If (frmBarbell_Extensions Is Nothing) Then
            frmBarbell_Extensions = New Barbell_Extensions()
        End If
        frmBarbell_Extensions.Show()
    End Sub

    ''' <summary>
    ''' Cable_Pull_Downs follows the same create-once, show-again rule.
    ''' </summary>
    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button138.Click
        If (frmCable_Pull_Downs Is Nothing) Then
            frmCable_Pull_Downs = New Cable_Pull_Downs()
        End If
        frmCable_Pull_Downs.Show()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        If (frmBarbell_Extensions_Sheet Is Nothing) Then
            frmBarbell_Extensions_Sheet = New Barbell_Extensions_Sheet()
        End If
        frmBarbell_Extensions_Sheet.Show()
    End Sub

    ''' <summary>
    ''' PictureBox2 opens the Reverse_Grip_Pull_Downs_Sheet journal with the same create-once check.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        If (frmReverse_Grip_Pull_Downs_Sheet Is Nothing) Then
            frmReverse_Grip_Pull_Downs_Sheet = New Reverse_Grip_Pull_Downs_Sheet()
        End If
        frmReverse_Grip_Pull_Downs_Sheet.Show()
    End Sub

    ''' <summary>
    ''' Show All opens the full Tricep_Exercises_All list, which is also kept as a single instance.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If (frmTricep_Exercises_All Is Nothing) Then
            frmTricep_Exercises_All = New Tricep_Exercises_All()
        End If
        frmTricep_Exercises_All.Show()
    End Sub
End Class
