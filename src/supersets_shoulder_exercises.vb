''' <summary>
''' Navigation form for shoulder supersets, where each click handler opens another form. Every
''' button and picture handler keeps its target in a variable declared outside this class, creates
''' the form only while that variable is Nothing, then shows it, so repeated clicks reuse one
''' instance. The menu handler instead closes any existing wizard and builds a new one.
''' </summary>
Public Class supersets_shoulder_exercises

    ''' <summary>
    ''' Unlike the other handlers, this always replaces the wizard, so a second click gives a new
    ''' instance with fresh state instead of the old window.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If frmWorkoutWizard Is Nothing Then
            frmWorkoutWizard = New PWW2006.WorkoutWizard
        Else
            frmWorkoutWizard.Close()
            frmWorkoutWizard = New PWW2006.WorkoutWizard
        End If
        frmWorkoutWizard.Show()
    End Sub
    ''' <summary>
    ''' After the first click, later clicks show the same barbellPress instance held in
    ''' frmbarbellPress.
    ''' </summary>
    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button138.Click
        If frmbarbellPress Is Nothing Then
            frmbarbellPress = New PWW2006.barbellPress
        End If
        frmbarbellPress.Show()
    End Sub
    Private Sub Button142_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button142.Click
        If frmside_lat_raises Is Nothing Then
            frmside_lat_raises = New PWW2006.side_lat_raises
        End If
        frmside_lat_raises.Show()
    End Sub
    ''' <summary>
    ''' This opens Barbell_Press_Sheet, a separate form from the one Button138 opens, with its own
    ''' variable, so both can be open at once.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        If frmBarbell_Press_Sheet Is Nothing Then
            frmBarbell_Press_Sheet = New PWW2006.Barbell_Press_Sheet
        End If
        frmBarbell_Press_Sheet.Show()
    End Sub
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        If frmSide_Dumbbell_Raises_Sheet Is Nothing Then
            frmSide_Dumbbell_Raises_Sheet = New PWW2006.Side_Dumbbell_Raises_Sheet
        End If
        frmSide_Dumbbell_Raises_Sheet.Show()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If frmshoulder_exercises_all Is Nothing Then
            frmshoulder_exercises_all = New PWW2006.shoulder_exercises_all
        End If
        frmshoulder_exercises_all.Show()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If frmhelp_supersets Is Nothing Then
            frmhelp_supersets = New PWW2006.help_supersets
        End If
        frmhelp_supersets.Show()
    End Sub
End Class
