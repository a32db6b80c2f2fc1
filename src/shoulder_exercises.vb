''' <summary>
''' Basic Routine page of the muscle gain splits. Each exercise button opens its demonstration,
''' each worksheet picture its journal sheet, and Show All the muscle group's exercise list.
''' </summary>
Public Class shoulder_exercises
    ''' <summary>
    ''' Unlike every other handler on this page, Home does not reuse an existing WorkoutWizard. It
    ''' closes that form and assigns a new one before Show, so the start screen is always rebuilt.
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
    ''' The Is Nothing test makes frmbarbellPress a create-once field. The first tap builds the
    ''' form, and each later tap only shows that same instance again.
    ''' </summary>
    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button138.Click
        If (frmbarbellPress Is Nothing) Then
            frmbarbellPress = New barbellPress()
        End If
        frmbarbellPress.Show()
    End Sub

    Private Sub Button142_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button142.Click
        If (frmside_lat_raises Is Nothing) Then
            frmside_lat_raises = New side_lat_raises()
        End If
        frmside_lat_raises.Show()
    End Sub

    ''' <summary>
    ''' The worksheet picture next to the barbell press row opens the journal sheet through its own
    ''' shared field, apart from the demonstration form above.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        If (frmBarbell_Press_Sheet Is Nothing) Then
            frmBarbell_Press_Sheet = New Barbell_Press_Sheet()
        End If
        frmBarbell_Press_Sheet.Show()
    End Sub

    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        If (frmSide_Dumbbell_Raises_Sheet Is Nothing) Then
            frmSide_Dumbbell_Raises_Sheet = New Side_Dumbbell_Raises_Sheet()
        End If
        frmSide_Dumbbell_Raises_Sheet.Show()
    End Sub

    ''' <summary>
    ''' Show All keeps the shoulder exercise list in frmshoulder_exercises_all, so repeated taps
    ''' show one list page.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If (frmshoulder_exercises_all Is Nothing) Then
            frmshoulder_exercises_all = New shoulder_exercises_all()
        End If
        frmshoulder_exercises_all.Show()
    End Sub
End Class
