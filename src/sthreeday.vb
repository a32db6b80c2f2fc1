''' <summary>
''' Opens companion forms from one button or menu item each, keeping each form in a shared field on
''' formTracker so later clicks can find it again. The exercise buttons and the routine overview
''' button create their form only when its field is Nothing, then show whatever instance the field
''' holds. The menu item works differently: it closes any existing workout wizard and stores a new
''' one before showing it. Because the instances live on formTracker, other code that reads those
''' fields sees the same forms these handlers opened.
''' </summary>
Public Class sthreeday

    ''' <summary>
    ''' Unlike the other handlers here, this one never reuses the stored wizard, so each click
    ''' starts a fresh one.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        'this will actually open the workout wizard.

        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        Else
            ' The old wizard is closed before its field is overwritten, so no window is left open
            ' that formTracker no longer holds.
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub

    ''' <summary>
    ''' A new chest form is built only when the field is Nothing; otherwise the stored instance is
    ''' shown again and keeps whatever state it had.
    ''' </summary>
    Private Sub Button76_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button76.Click
        If formTracker.frmshaping_chest_exercises Is Nothing Then
            formTracker.frmshaping_chest_exercises = New shaping_chest_exercises()
        End If

        formTracker.frmshaping_chest_exercises.Show()
    End Sub

    Private Sub Button75_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button75.Click
        If formTracker.frmshaping_shoulder_exercises Is Nothing Then
            formTracker.frmshaping_shoulder_exercises = New shaping_shoulder_exercises()
        End If

        formTracker.frmshaping_shoulder_exercises.Show()
    End Sub

    Private Sub Button74_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button74.Click
        If formTracker.frmshaping_calf_exercises Is Nothing Then
            formTracker.frmshaping_calf_exercises = New shaping_calf_exercises()
        End If

        formTracker.frmshaping_calf_exercises.Show()
    End Sub

    Private Sub Button71_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button71.Click
        If formTracker.frmshaping_quad_exercises Is Nothing Then
            formTracker.frmshaping_quad_exercises = New shaping_quad_exercises()
        End If

        formTracker.frmshaping_quad_exercises.Show()
    End Sub

    Private Sub Button70_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button70.Click
        ' This field is named frmshapingHamstring_Exercises, without the underscore the sibling
        ' fields use, so a rename must match this exact spelling.
        If formTracker.frmshapingHamstring_Exercises Is Nothing Then
            formTracker.frmshapingHamstring_Exercises = New shapingHamstring_Exercises()
        End If

        formTracker.frmshapingHamstring_Exercises.Show()
    End Sub

    Private Sub Button69_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button69.Click
        If formTracker.frmshaping_ab_exercises Is Nothing Then
            formTracker.frmshaping_ab_exercises = New shaping_ab_exercises()
        End If

        formTracker.frmshaping_ab_exercises.Show()
    End Sub

    Private Sub Button64_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button64.Click
        If formTracker.frmshaping_Back_exercises Is Nothing Then
            formTracker.frmshaping_Back_exercises = New shaping_Back_exercises()
        End If

        formTracker.frmshaping_Back_exercises.Show()
    End Sub

    Private Sub Button61_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button61.Click
        If formTracker.frmshaping_Bicep_Exercises Is Nothing Then
            formTracker.frmshaping_Bicep_Exercises = New shaping_Bicep_Exercises()
        End If

        formTracker.frmshaping_Bicep_Exercises.Show()
    End Sub

    Private Sub Button57_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button57.Click
        If formTracker.frmshaping_Tricep_Exercises Is Nothing Then
            formTracker.frmshaping_Tricep_Exercises = New shaping_Tricep_Exercises()
        End If

        formTracker.frmshaping_Tricep_Exercises.Show()
    End Sub

    ''' <summary>
    ''' The routine overview follows the same create-once-then-show rule as the exercise buttons.
    ''' </summary>
    Private Sub routineOverviewBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles routineOverviewBtn.Click
        If formTracker.frmroutine_overview Is Nothing Then
            formTracker.frmroutine_overview = New routine_overview()
        End If

        ' Calling Show on a form that is already visible leaves that one window open instead of
        ' opening a second.
        formTracker.frmroutine_overview.Show()
    End Sub
End Class
