''' <summary>
''' Basic Routine page of the muscle gain splits. Each exercise button opens its demonstration,
''' each worksheet picture its journal sheet, and Show All the muscle group's exercise list.
''' </summary>
Public Class ab_exercises
    ''' <summary>
    ''' Closes any existing WorkoutWizard and builds a new one, so the home screen is rebuilt on
    ''' every tap rather than reused.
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
    ''' Button138 opens Floor_Crunches; a new form is created only while the variable is Nothing, so
    ''' later taps show the first instance again.
    ''' </summary>
    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button138.Click
        If (frmFloor_Crunches Is Nothing) Then
            frmFloor_Crunches = New Floor_Crunches()
        End If
        frmFloor_Crunches.Show()
    End Sub

    ''' <summary>
    ''' Button140 opens Leg_Raises under the same create-once rule.
    ''' </summary>
    Private Sub Button140_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button140.Click
        If (frmLeg_Raises Is Nothing) Then
            frmLeg_Raises = New Leg_Raises()
        End If
        frmLeg_Raises.Show()
    End Sub

    ''' <summary>
    ''' PictureBox2 opens Floor_Crunches_Sheet the same way.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        If (frmFloor_Crunches_Sheet Is Nothing) Then
            frmFloor_Crunches_Sheet = New Floor_Crunches_Sheet()
        End If
        frmFloor_Crunches_Sheet.Show()
    End Sub

    ''' <summary>
    ''' PictureBox3 opens Lying_Leg_Raises_Sheet, reusing the existing instance when there is one.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        If (frmLying_Leg_Raises_Sheet Is Nothing) Then
            frmLying_Leg_Raises_Sheet = New Lying_Leg_Raises_Sheet()
        End If
        frmLying_Leg_Raises_Sheet.Show()
    End Sub

    ''' <summary>
    ''' Show All opens ab_exercises_all, the longer abdominal list, which is kept as a single
    ''' instance.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If (frmab_exercises_all Is Nothing) Then
            frmab_exercises_all = New ab_exercises_all()
        End If
        frmab_exercises_all.Show()
    End Sub
End Class
