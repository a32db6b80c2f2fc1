''' <summary>
''' Opens other exercise, sheet, help and wizard forms when this form's buttons, picture boxes and
''' menu item are clicked. Each target form is kept in its own form variable, which the handlers
''' share with any other code using those variables. Most handlers create a form only while its
''' variable is Nothing, and otherwise show the existing instance again.
''' </summary>
Public Class gmv_quad_exercises

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If frmWorkoutWizard Is Nothing Then
            frmWorkoutWizard = New WorkoutWizard()
        Else
            ' Unlike the other handlers, this one closes an existing wizard and replaces it, so
            ' each click shows a fresh wizard instead of the old one.
            frmWorkoutWizard.Close()
            frmWorkoutWizard = New WorkoutWizard()

        End If
        frmWorkoutWizard.Show()
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The form is created on first use only, and later calls show that same instance again.
        If frmmusclegain Is Nothing Then
            frmmusclegain = New musclegain
        End If
        frmmusclegain.Show()

    End Sub


    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button138.Click
        If frmSquats Is Nothing Then
            frmSquats = New Squats()
        End If
        frmSquats.Show()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        If frmLeg_Extensions Is Nothing Then
            frmLeg_Extensions = New Leg_Extensions()
        End If
        frmLeg_Extensions.Show()

    End Sub

    ''' <summary>
    ''' The picture boxes open the sheet forms, which are separate from the forms that the buttons
    ''' open.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click

        If frmSquats_Sheet Is Nothing Then
            frmSquats_Sheet = New Squats_Sheet()
        End If
        frmSquats_Sheet.Show()

    End Sub

    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click


        If frmLeg_Extensions_Sheet Is Nothing Then
            frmLeg_Extensions_Sheet = New Leg_Extensions_Sheet()
        End If
        frmLeg_Extensions_Sheet.Show()



    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If frmquad_exercises_all Is Nothing Then
            frmquad_exercises_all = New quad_exercises_all
        End If
        frmquad_exercises_all.Show()
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If frmhelp_gmv Is Nothing Then
            frmhelp_gmv = New help_gmv
        End If
        frmhelp_gmv.Show()

    End Sub

End Class
