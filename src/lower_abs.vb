' Lets the user move from this screen to other workout screens and swap between two panels on it.
' Each button handler looks up a form in the shared formTracker fields, creates it only if that
' field is still Nothing, and then shows it. Because the instance is kept in formTracker, later
' clicks, and any other code using the same field, reach that same form. The menu handler is the
' exception: it always closes any tracked wizard and builds a new one.
Partial Public Class lower_abs

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' A first click only creates the wizard; later clicks close the tracked one before
        ' replacing it, so the field never holds two open copies.
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else
            formTracker.frmWorkoutWizard.Close()
            'if two copies are opened, the code hangs whenever you return to workout wizard
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub

    ''' <summary>
    ''' This and PictureBox45's handler switch between two panels by raising one above the other;
    ''' whichever was raised last stays visible.
    ''' </summary>
    Private Sub PictureBox43_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox43.Click
        lower_absB_Panel.BringToFront()

    End Sub
    Private Sub PictureBox45_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox45.Click
        lower_abs_Panel.BringToFront()
    End Sub

    Private Sub Button126_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button126.Click
        ' The form is created once, on the first click, and later clicks show that same stored
        ' instance, so its state carries over.
        If (formTracker.frmshaping_quad_exercises Is Nothing) Then
            formTracker.frmshaping_quad_exercises = New shaping_quad_exercises
        End If
        formTracker.frmshaping_quad_exercises.Show()
    End Sub

    Private Sub Button128_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button128.Click
        If (formTracker.frmshapingHamstring_Exercises Is Nothing) Then
            formTracker.frmshapingHamstring_Exercises = New shapingHamstring_Exercises
        End If
        formTracker.frmshapingHamstring_Exercises.Show()
    End Sub

    ''' <summary>
    ''' Button134 and Button127 both use the frmshaping_ab_exercises field, so either one opens the
    ''' same shared form.
    ''' </summary>
    Private Sub Button134_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button134.Click
        If (formTracker.frmshaping_ab_exercises Is Nothing) Then
            formTracker.frmshaping_ab_exercises = New shaping_ab_exercises
        End If
        formTracker.frmshaping_ab_exercises.Show()
    End Sub

    Private Sub Button127_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button127.Click
        If (formTracker.frmshaping_ab_exercises Is Nothing) Then
            formTracker.frmshaping_ab_exercises = New shaping_ab_exercises
        End If
        formTracker.frmshaping_ab_exercises.Show()
    End Sub

    Private Sub Button136_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button136.Click
        If (formTracker.frmshaping_thigh_exercises Is Nothing) Then
            formTracker.frmshaping_thigh_exercises = New shaping_thigh_exercises
        End If
        formTracker.frmshaping_thigh_exercises.Show()
    End Sub

    Private Sub Button137_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button137.Click
        If (formTracker.frmshaping_calf_exercises Is Nothing) Then
            formTracker.frmshaping_calf_exercises = New shaping_calf_exercises
        End If
        formTracker.frmshaping_calf_exercises.Show()
    End Sub

    Private Sub routineOverviewBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles routineOverviewBtn.Click
        ' The constructor runs only while the tracked field is Nothing.
        If (formTracker.frmroutine_overview Is Nothing) Then
            formTracker.frmroutine_overview = New routine_overview()
        End If
        formTracker.frmroutine_overview.Show()
    End Sub
End Class
