''' <summary>
''' Each click handler opens another form and keeps it in a shared field on formTracker, so all
''' forms tracked there reach the same instances. Most handlers create a form only when its field is
''' Nothing, then show the stored one. The menu item is the exception: it always replaces the wizard
''' with a new one.
''' </summary>
Public Class gmv_Bicep_Exercises


    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        Else
            ' Any existing wizard is closed before its field is overwritten, so each menu click
            ' starts from a newly built wizard rather than an earlier one.
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub

    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button138.Click
        ' When the field already holds a form, that same instance is shown again and no second
        ' copy is made.
        If formTracker.frmStanding_Barbell_Curls Is Nothing Then
            formTracker.frmStanding_Barbell_Curls = New Standing_Barbell_Curls()
        End If
        formTracker.frmStanding_Barbell_Curls.Show()
    End Sub

    Private Sub Button140_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button140.Click
        If formTracker.frmSeated_Dumbbell_Curls Is Nothing Then
            formTracker.frmSeated_Dumbbell_Curls = New Seated_Dumbbell_Curls()
        End If
        formTracker.frmSeated_Dumbbell_Curls.Show()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' Both picture boxes follow the same pattern, opening the sheet forms for the exercises
        ' the buttons above open.
        If formTracker.frmStanding_Barbell_Curls_Sheet Is Nothing Then
            formTracker.frmStanding_Barbell_Curls_Sheet = New Standing_Barbell_Curls_Sheet()
        End If
        formTracker.frmStanding_Barbell_Curls_Sheet.Show()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        If formTracker.frmSeated_Dumbbell_Curls_Sheet Is Nothing Then
            formTracker.frmSeated_Dumbbell_Curls_Sheet = New Seated_Dumbbell_Curls_Sheet()
        End If
        formTracker.frmSeated_Dumbbell_Curls_Sheet.Show()
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Button1 and Button3 reuse the same create-once pattern for the full bicep exercise list
        ' and the help form.
        If formTracker.frmbicep_exercises_all Is Nothing Then
            formTracker.frmbicep_exercises_all = New bicep_exercises_all()
        End If
        formTracker.frmbicep_exercises_all.Show()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If formTracker.frmhelp_gmv Is Nothing Then
            formTracker.frmhelp_gmv = New help_gmv()
        End If
        formTracker.frmhelp_gmv.Show()
    End Sub
End Class
