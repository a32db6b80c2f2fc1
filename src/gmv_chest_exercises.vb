''' <summary>
''' Click handlers on this form open related forms, each held in a variable declared outside this
''' class. Most handlers create their form only while that variable is Nothing, then show it, so
''' repeated clicks reuse one instance. The wizard menu item instead closes any stored wizard and
''' always shows a new one.
''' </summary>
Public Class gmv_chest_exercises
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If (frmWorkoutWizard Is Nothing) Then
            frmWorkoutWizard = New WorkoutWizard()
        Else
            ' Closing the old wizard before replacing it leaves the variable pointing only at the
            ' new instance, so each click starts a new wizard.
            frmWorkoutWizard.Close()
            frmWorkoutWizard = New WorkoutWizard()
        End If
        frmWorkoutWizard.Show()
    End Sub

    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button138.Click
        ' The first click creates the form, and later clicks skip creation and show the stored
        ' instance.
        If (frmbenchPress Is Nothing) Then
            frmbenchPress = New benchPress()
        End If
        frmbenchPress.Show()
    End Sub

    Private Sub Button142_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button142.Click
        If (frmflyes Is Nothing) Then
            frmflyes = New flyes()
        End If
        frmflyes.Show()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        If (frmBench_Press_Sheet Is Nothing) Then
            frmBench_Press_Sheet = New Bench_Press_Sheet()
        End If
        frmBench_Press_Sheet.Show()
    End Sub

    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        If (frmDumbbell_Flyes_Sheet Is Nothing) Then
            frmDumbbell_Flyes_Sheet = New Dumbbell_Flyes_Sheet()
        End If
        frmDumbbell_Flyes_Sheet.Show()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If (frmchest_exercises_all Is Nothing) Then
            frmchest_exercises_all = New chest_exercises_all()
        End If
        frmchest_exercises_all.Show()
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The help form is opened with the same create-once pattern as the buttons above.
        If (frmHelp_gmv Is Nothing) Then
            frmHelp_gmv = New help_gmv()
        End If
        frmHelp_gmv.Show()
    End Sub

  
End Class
