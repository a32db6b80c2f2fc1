' Opens other forms from a menu item, two buttons and two picture boxes, keeping each form in a
' formTracker field so one reference is shared. Cable forms and their sheets are created once and
' reused, while the workout wizard is replaced on every click.
Option Explicit On
Option Strict On
Public Class shaping_thigh_exercises
    ''' <summary>
    ''' Any existing wizard is closed before a new one is created, so each click shows a fresh
    ''' wizard.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub

    Private Sub Button138_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button138.Click
        ' The form is created only when the tracker holds none, so later clicks show the same
        ' instance.
        If formTracker.frmCable_Abductors Is Nothing Then
            formTracker.frmCable_Abductors = New Cable_Abductors
        End If

        formTracker.frmCable_Abductors.Show()
    End Sub

    Private Sub Button140_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button140.Click
        If formTracker.frmCable_Adductors Is Nothing Then
            formTracker.frmCable_Adductors = New Cable_Adductors
        End If

        formTracker.frmCable_Adductors.Show()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' The sheet forms follow the same create-once pattern.
        If formTracker.frmCable_Abductors_Sheet Is Nothing Then
            formTracker.frmCable_Abductors_Sheet = New Cable_Abductors_Sheet
        End If

        formTracker.frmCable_Abductors_Sheet.Show()
    End Sub
    Private Sub PictureBox1_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        If formTracker.frmCable_Adductors_Sheet Is Nothing Then
            formTracker.frmCable_Adductors_Sheet = New Cable_Adductors_Sheet
        End If

        formTracker.frmCable_Adductors_Sheet.Show()
    End Sub
End Class
