''' <summary>
''' Opens other forms of the program from this bicep exercise menu. Each click handler works the
''' same way: it checks a form variable that outlives this form, creates the target form only when
''' that variable is Nothing, then shows it. Buttons lead to exercise forms, picture boxes lead to
''' their journal sheets, and the menu item returns to the workout wizard.
''' </summary>
Public Class shaping_Bicep_Exercises

    ''' <summary>
    ''' Home works differently from the other handlers: an existing wizard is never reused, so each
    ''' click shows a newly built WorkoutWizard.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        '*** Home ***
        If frmWorkoutWizard Is Nothing Then
            frmWorkoutWizard = New WorkoutWizard
        Else
            ' The old wizard is closed before the variable is pointed at the new one, so the
            ' earlier window does not stay open beside the fresh one.
            frmWorkoutWizard.Close()
            frmWorkoutWizard = New WorkoutWizard
        End If
        frmWorkoutWizard.Show()
    End Sub

#Region "Shaping - Bicep Exercises"

    ''' <summary>
    ''' The instance is kept in the variable after the first click, so later clicks show that same
    ''' form again instead of opening a duplicate.
    ''' </summary>
    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button138.Click
        '*** Standing Barbell Curls ***
        If frmStanding_Barbell_Curls Is Nothing Then
            frmStanding_Barbell_Curls = New Standing_Barbell_Curls
        End If
        frmStanding_Barbell_Curls.Show()
    End Sub

 
    Private Sub Button143_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '*** Chins ***
        If frmChins Is Nothing Then
            frmChins = New Chins
        End If
        frmChins.Show()
    End Sub

    Private Sub Button142_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '*** Seated Cable Rows ***
        If frmSeated_Cable_Rows Is Nothing Then
            frmSeated_Cable_Rows = New Seated_Cable_Rows
        End If
        frmSeated_Cable_Rows.Show()
    End Sub

    Private Sub Button140_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button140.Click
        '*** Seated Dumbbell Curls ***
        If frmSeated_Dumbbell_Curls Is Nothing Then
            frmSeated_Dumbbell_Curls = New Seated_Dumbbell_Curls
        End If
        frmSeated_Dumbbell_Curls.Show()
    End Sub

    ''' <summary>
    ''' Journal sheet forms follow the same create-once, then show pattern as the exercise buttons.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        '*** Go To Standing_Barbell_Curls_Sheet Journal Form ***
        If frmStanding_Barbell_Curls_Sheet Is Nothing Then
            frmStanding_Barbell_Curls_Sheet = New Standing_Barbell_Curls_Sheet
        End If
        frmStanding_Barbell_Curls_Sheet.Show()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        '*** Go To Seated_Dumbbell_Curls_Sheet Journal Form ***
        If frmSeated_Dumbbell_Curls_Sheet Is Nothing Then
            frmSeated_Dumbbell_Curls_Sheet = New Seated_Dumbbell_Curls_Sheet
        End If
        frmSeated_Dumbbell_Curls_Sheet.Show()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '*** Bicep Exercises Listing Form ***
        If frmbicep_exercises_all Is Nothing Then
            frmbicep_exercises_all = New bicep_exercises_all
        End If
        frmbicep_exercises_all.Show()
    End Sub

#End Region

End Class
