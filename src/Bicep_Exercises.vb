''' <summary>
''' Basic Routine page of the muscle gain splits. Each exercise button opens its demonstration,
''' each worksheet picture its journal sheet, and Show All the muscle group's exercise list.
''' </summary>
Public Class Bicep_Exercises
    ''' <summary>
    ''' Unlike the other buttons, this one always replaces the wizard. Any existing instance is
    ''' closed first, then a new one is built and shown.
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
    ''' Button138 and Button140 open the two demonstrations. Each form is built only while its field
    ''' is Nothing, then shown from the stored reference.
    ''' </summary>
    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button138.Click
        If (frmStanding_Barbell_Curls Is Nothing) Then
            frmStanding_Barbell_Curls = New Standing_Barbell_Curls()
        End If
        frmStanding_Barbell_Curls.Show()
    End Sub

    Private Sub Button140_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button140.Click
        If (frmSeated_Dumbbell_Curls Is Nothing) Then
            frmSeated_Dumbbell_Curls = New Seated_Dumbbell_Curls()
        End If
        frmSeated_Dumbbell_Curls.Show()
    End Sub

    ''' <summary>
    ''' PictureBox2 and PictureBox3 pair with those two buttons. They open the matching worksheets
    ''' under the same create-once rule.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        If (frmStanding_Barbell_Curls_Sheet Is Nothing) Then
            frmStanding_Barbell_Curls_Sheet = New Standing_Barbell_Curls_Sheet()
        End If
        frmStanding_Barbell_Curls_Sheet.Show()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        If (frmSeated_Dumbbell_Curls_Sheet Is Nothing) Then
            frmSeated_Dumbbell_Curls_Sheet = New Seated_Dumbbell_Curls_Sheet()
        End If
        frmSeated_Dumbbell_Curls_Sheet.Show()
    End Sub

    ''' <summary>
    ''' Show All opens bicep_exercises_all. It is created on the first tap and shown again on later
    ''' taps rather than rebuilt.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If (frmbicep_exercises_all Is Nothing) Then
            frmbicep_exercises_all = New bicep_exercises_all()
        End If
        frmbicep_exercises_all.Show()
    End Sub
End Class
