''' <summary>
''' Acts as a hub form for quad superset exercises, where each button, picture or menu click opens
''' another form that is kept in a shared field of formTracker. Most handlers create their form only
''' when that field is Nothing and then show it, so repeated clicks reuse one instance. The workout
''' wizard menu item instead replaces its form on every click.
''' </summary>
Public Class supersets_quad_exercises

    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        If formTracker.frmWorkoutWizard Is Nothing Then

            formTracker.frmWorkoutWizard = New WorkoutWizard

        Else

            ' The old wizard is closed before the field is overwritten, so after each click only
            ' the wizard freshly created by this handler remains open.
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard

        End If

        formTracker.frmWorkoutWizard.Show()

    End Sub

    Private Sub Button138_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button138.Click

        If formTracker.frmSquats Is Nothing Then

            formTracker.frmSquats = New Squats

        End If

        formTracker.frmSquats.Show()

    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click

        If formTracker.frmLeg_Extensions Is Nothing Then

            formTracker.frmLeg_Extensions = New Leg_Extensions

        End If

        formTracker.frmLeg_Extensions.Show()

    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click

        ' Picture clicks open the exercise sheet forms with the same reuse rule as the buttons, so
        ' a sheet keeps its instance across clicks.
        If formTracker.frmSquats_Sheet Is Nothing Then

            formTracker.frmSquats_Sheet = New Squats_Sheet

        End If

        formTracker.frmSquats_Sheet.Show()

    End Sub

    Private Sub PictureBox5_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.Click

        If formTracker.frmLeg_Extensions_Sheet Is Nothing Then

            formTracker.frmLeg_Extensions_Sheet = New Leg_Extensions_Sheet

        End If

        formTracker.frmLeg_Extensions_Sheet.Show()

    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click

        If formTracker.frmquad_exercises_all Is Nothing Then

            formTracker.frmquad_exercises_all = New quad_exercises_all

        End If

        formTracker.frmquad_exercises_all.Show()

    End Sub

    Private Sub Button1_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click

        If formTracker.frmhelp_supersets Is Nothing Then

            formTracker.frmhelp_supersets = New help_supersets

        End If

        formTracker.frmhelp_supersets.Show()

    End Sub

End Class
