''' <summary>
''' Handlers on this form open other forms when buttons, picture boxes or the menu item are clicked.
''' Each opened form is held in a shared slot on formTracker, so any other code reading that slot
''' sees the same instance. Most handlers create the form only when its slot is Nothing and then
''' show it, so later clicks show the stored instance again. The menu handler differs: it always
''' builds a new WorkoutWizard, closing any existing one first.
''' </summary>
Public Class supersets_chest_exercises

    ' *******************************************************
    '                 ---- Subroutine ----
    '                 Purpose: Main Menu
    ' *******************************************************
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If (formTracker.frmWorkoutWizard Is Nothing) Then
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else
            ' Closing before reassigning keeps the previous wizard window from staying open beside
            ' the new one once the slot no longer references it.
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub

    ' *******************************************************
    '                 ---- Subroutine ----
    '                 Purpose: Show the Demo
    ' *******************************************************
    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button138.Click
        ' When the slot already holds a form, no new one is made; the stored benchPress is shown
        ' again with whatever state it had.
        If (formTracker.frmbenchPress Is Nothing) Then
            formTracker.frmbenchPress = New benchPress
        End If
        formTracker.frmbenchPress.Show()
    End Sub
    Private Sub Button142_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button142.Click
        If (formTracker.frmflyes Is Nothing) Then
            formTracker.frmflyes = New flyes
        End If
        formTracker.frmflyes.Show()
    End Sub

    ' *******************************************************
    '                 ---- Subroutine ----
    '                 Purpose: Loads the corresponding forms
    ' *******************************************************
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' The picture boxes open the exercise sheet forms through the same create-once slots as
        ' the demo buttons.
        If (formTracker.frmBench_Press_Sheet Is Nothing) Then
            formTracker.frmBench_Press_Sheet = New Bench_Press_Sheet
        End If
        formTracker.frmBench_Press_Sheet.Show()
    End Sub
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        If (formTracker.frmDumbbell_Flyes_Sheet Is Nothing) Then
            formTracker.frmDumbbell_Flyes_Sheet = New Dumbbell_Flyes_Sheet
        End If
        formTracker.frmDumbbell_Flyes_Sheet.Show()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If (formTracker.frmchest_exercises_all Is Nothing) Then
            formTracker.frmchest_exercises_all = New chest_exercises_all
        End If
        formTracker.frmchest_exercises_all.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' ****************************************************************************************************************
        '
        ' CALL HELP FORMS
        '
        ' ****************************************************************************************************************

        If (formTracker.frmhelp_supersets Is Nothing) Then
            ' The help form is created only on the first click; after that the stored instance is
            ' reused.
            formTracker.frmhelp_supersets = New help_supersets
        End If
        formTracker.frmhelp_supersets.Show()

    End Sub
End Class
