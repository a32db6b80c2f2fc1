''' <summary>
''' Opens exercise-related forms in response to clicks, keeping one instance of each in a field of
''' formTracker: three handlers create their form only when its field is Nothing and then show it,
''' while the menu handler closes any existing wizard and shows a new one.
''' </summary>
Public Class Traps_Exercises_Allp2

    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else
            ' Closing before replacing keeps only one wizard open, and each click starts a fresh
            ' wizard.
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub


    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button138.Click

        ' An existing instance is reused, so repeated clicks show the same form rather than new
        ' copies.
        If formTracker.frmDumbbell_Shrugs Is Nothing Then

            formTracker.frmDumbbell_Shrugs = New Dumbbell_Shrugs

        End If
        formTracker.frmDumbbell_Shrugs.Show()

    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        If formTracker.frmTraps_Exercises_All Is Nothing Then

            formTracker.frmTraps_Exercises_All = New Traps_Exercises_All
        End If
        formTracker.frmTraps_Exercises_All.Show()
    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        If formTracker.frmDumbbell_Shrugs_Sheet Is Nothing Then

            formTracker.frmDumbbell_Shrugs_Sheet = New Dumbbell_Shrugs_Sheet
        End If
        formTracker.frmDumbbell_Shrugs_Sheet.Show()
    End Sub
End Class
