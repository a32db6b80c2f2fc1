''' <summary>
''' Opens the shoulder exercise forms and the workout wizard from menu, button and picture-box
''' clicks. Each form reference is kept on formTracker, so every handler first checks that stored
''' reference before showing anything. The exercise and sheet handlers build their form only when
''' the reference is Nothing, then reuse it. The wizard handler instead replaces its form on every
''' click.
''' </summary>
Public Class shoulder_exercises_all

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' When a wizard already exists, it is closed and a new one is stored in its place. Each
        ' menu click therefore starts from a freshly constructed wizard rather than from whatever
        ' state the earlier one held. The first click just creates it.
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        End If
        ' Show sits outside the If, so it runs on both branches and displays the new wizard either
        ' way.
        formTracker.frmWorkoutWizard.Show()
    End Sub

    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button138.Click
        ' The form is constructed only on the first click. Later clicks call Show on the same
        ' instance held in formTracker, so only one copy exists and anything entered on it stays
        ' between clicks.
        If formTracker.frmbarbellPress Is Nothing Then
            formTracker.frmbarbellPress = New barbellPress()
        End If
        formTracker.frmbarbellPress.Show()
    End Sub

    Private Sub Button140_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button140.Click
        If formTracker.frmrear_dumbell_raises Is Nothing Then
            formTracker.frmrear_dumbell_raises = New rear_dumbell_raises()
        End If
        formTracker.frmrear_dumbell_raises.Show()
    End Sub

    Private Sub Button142_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button142.Click
        If formTracker.frmside_lat_raises Is Nothing Then
            formTracker.frmside_lat_raises = New side_lat_raises()
        End If
        formTracker.frmside_lat_raises.Show()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If formTracker.frmDumbbell_Presses Is Nothing Then
            formTracker.frmDumbbell_Presses = New Dumbbell_Presses()
        End If
        formTracker.frmDumbbell_Presses.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If formTracker.frmFront_Dumbbell_Raises Is Nothing Then
            formTracker.frmFront_Dumbbell_Raises = New Front_Dumbbell_Raises()
        End If
        formTracker.frmFront_Dumbbell_Raises.Show()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' PictureBox2 opens the next page of the shoulder list, following the same create-once
        ' rule as the buttons.
        If formTracker.frmshoulder_exercises_allp2 Is Nothing Then
            formTracker.frmshoulder_exercises_allp2 = New shoulder_exercises_allp2()
        End If
        formTracker.frmshoulder_exercises_allp2.Show()
    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' PictureBox1 and PictureBox3 to PictureBox6 each open a different sheet form, one type
        ' per handler. Each builds its form on the first click and reuses it afterwards.
        If formTracker.frmBarbell_Press_Sheet Is Nothing Then
            formTracker.frmBarbell_Press_Sheet = New Barbell_Press_Sheet()
        End If
        formTracker.frmBarbell_Press_Sheet.Show()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        If formTracker.frmRear_Dumbbell_Raises_Sheet Is Nothing Then
            formTracker.frmRear_Dumbbell_Raises_Sheet = New Rear_Dumbbell_Raises_Sheet()
        End If
        formTracker.frmRear_Dumbbell_Raises_Sheet.Show()
    End Sub
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        If formTracker.frmSide_Dumbbell_Raises_Sheet Is Nothing Then
            formTracker.frmSide_Dumbbell_Raises_Sheet = New Side_Dumbbell_Raises_Sheet()
        End If
        formTracker.frmSide_Dumbbell_Raises_Sheet.Show()
    End Sub
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        If formTracker.frmDumbbell_Presses_Sheet Is Nothing Then
            formTracker.frmDumbbell_Presses_Sheet = New Dumbbell_Presses_Sheet()
        End If
        formTracker.frmDumbbell_Presses_Sheet.Show()
    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        If formTracker.frmFront_Dumbbell_Raises_Sheet Is Nothing Then
            formTracker.frmFront_Dumbbell_Raises_Sheet = New Front_Dumbbell_Raises_Sheet()
        End If
        ' Calling Show on an instance that is already visible does not open a second window, so
        ' repeated clicks still leave a single form.
        formTracker.frmFront_Dumbbell_Raises_Sheet.Show()
    End Sub
End Class
