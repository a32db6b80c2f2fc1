' Menu and button handlers open other forms through fields held on formTracker, so each form is
' shared with any other code that reads the same field. Every button and picture handler creates
' its form only while its field is Nothing and then shows it, so later clicks bring back that same
' instance. The menu handler instead discards any existing wizard and builds a new one each time.
Imports System.Data.SqlServerCe

Public Class gmv_calf_exercises

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        ' A field that is Nothing means no wizard has been made yet; otherwise the old one is
        ' closed first, so any state it held is dropped before the replacement is shown.
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else : formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub


    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button138.Click
        ' Lazy creation: the form is built on the first click only.
        If formTracker.frmStanding_Calf_Raises Is Nothing Then
            formTracker.frmStanding_Calf_Raises = New Standing_Calf_Raises
        End If
        formTracker.frmStanding_Calf_Raises.Show()
    End Sub

    Private Sub Button140_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button140.Click
        If formTracker.frmSeated_Calf_Raises Is Nothing Then
            formTracker.frmSeated_Calf_Raises = New Seated_Calf_Raises
        End If
        formTracker.frmSeated_Calf_Raises.Show()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        If formTracker.frmStanding_Calf_Raises_Sheet Is Nothing Then
            formTracker.frmStanding_Calf_Raises_Sheet = New Standing_Calf_Raises_Sheet
        End If
        formTracker.frmStanding_Calf_Raises_Sheet.Show()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        If formTracker.frmSeated_Calf_Raises_Sheet Is Nothing Then
            formTracker.frmSeated_Calf_Raises_Sheet = New Seated_Calf_Raises_Sheet
        End If
        formTracker.frmSeated_Calf_Raises_Sheet.Show()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Same create-once-then-show rule as the exercise buttons.
        If formTracker.frmcalf_exercises_all Is Nothing Then
            formTracker.frmcalf_exercises_all = New calf_exercises_all
        End If
        formTracker.frmcalf_exercises_all.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The help form is also created once and reused.
        If formTracker.frmhelp_gmv Is Nothing Then
            formTracker.frmhelp_gmv = New help_gmv
        End If
        formTracker.frmhelp_gmv.Show()
    End Sub
End Class
