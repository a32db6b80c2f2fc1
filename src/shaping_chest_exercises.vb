' Opens other screens from this form's menu item, buttons and picture boxes, each shown
' non-modally with Show. Every handler works through a frm variable that is not declared in this
' class. Every handler except the wizard one creates its form only when the variable is Nothing
' and otherwise shows the same instance again.
Imports System.Data.SqlServerCe
Public Class shaping_chest_exercises
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' The wizard is handled differently: any existing wizard is closed and replaced, so each
        ' menu click starts a new WorkoutWizard rather than bringing back one that holds earlier
        ' progress.
        If frmWorkoutWizard Is Nothing Then
            frmWorkoutWizard = New WorkoutWizard()
        Else
            frmWorkoutWizard.Close()
            frmWorkoutWizard = New WorkoutWizard()
        End If

        frmWorkoutWizard.Show()
    End Sub

    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button138.Click
        ' The form is built only on the first click. Later clicks call Show on that same instance,
        ' so whatever it held is kept instead of reset.
        If frmbenchPress Is Nothing Then
            frmbenchPress = New benchPress()
        End If
        frmbenchPress.Show()
    End Sub

    Private Sub Button143_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button143.Click
        If frmdeclineBenchPress Is Nothing Then
            frmdeclineBenchPress = New declineBenchPress()
        End If
        frmdeclineBenchPress.Show()
    End Sub

    Private Sub Button142_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button142.Click
        If frmflyes Is Nothing Then
            frmflyes = New flyes()
        End If
        frmflyes.Show()
    End Sub

    Private Sub Button140_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button140.Click
        If frmInclineBenchPress Is Nothing Then
            frmInclineBenchPress = New InclineBenchPress()
        End If
        frmInclineBenchPress.Show()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' The picture boxes open the sheet forms with the same create-once, reuse-afterwards
        ' handling as the buttons.
        If frmBench_Press_Sheet Is Nothing Then
            frmBench_Press_Sheet = New Bench_Press_Sheet
        End If
        frmBench_Press_Sheet.Show()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        If frmIncline_Bench_Press_Sheet Is Nothing Then
            frmIncline_Bench_Press_Sheet = New Incline_Bench_Press_Sheet
        End If
        frmIncline_Bench_Press_Sheet.Show()
    End Sub

    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        If frmDumbbell_Flyes_Sheet Is Nothing Then
            frmDumbbell_Flyes_Sheet = New Dumbbell_Flyes_Sheet
        End If
        frmDumbbell_Flyes_Sheet.Show()
    End Sub

    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        If frmDecline_Bench_Press_Sheet Is Nothing Then
            frmDecline_Bench_Press_Sheet = New Decline_Bench_Press_Sheet
        End If
        frmDecline_Bench_Press_Sheet.Show()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The combined chest exercises form is also created once and then reused on later clicks.
        If (frmchest_exercises_all Is Nothing) Then
            frmchest_exercises_all = New chest_exercises_all
        End If
        frmchest_exercises_all.Show()
    End Sub
End Class
