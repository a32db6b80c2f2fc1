''' <summary>
''' Opens other forms from buttons, picture boxes and a menu item, storing each opened form in a
''' matching field on formTracker. Six handlers create their form only while that field is Nothing,
''' then call Show, so repeated clicks reuse one stored instance. The menu handler always replaces
''' the stored wizard with a new one.
''' </summary>
Public Class gmv_Forearm_Exercises

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Unlike the other handlers, every click builds a new wizard; an existing one is closed
        ' first, so the field ends up holding only the newly created wizard.
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub
    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button138.Click
        ' The first click creates the form; later clicks skip creation and show the same stored
        ' instance.
        If formTracker.frmWrist_Curls Is Nothing Then
            formTracker.frmWrist_Curls = New Wrist_Curls
        End If
        formTracker.frmWrist_Curls.Show()
    End Sub
    Private Sub Button140_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button140.Click
        If formTracker.frmHammer_Curls Is Nothing Then
            formTracker.frmHammer_Curls = New Hammer_Curls
        End If
        formTracker.frmHammer_Curls.Show()
    End Sub
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' The picture boxes follow the same create-once pattern as the buttons.
        If formTracker.frmBarbell_Wrist_Curls_Sheet Is Nothing Then
            formTracker.frmBarbell_Wrist_Curls_Sheet = New Barbell_Wrist_Curls_Sheet
        End If
        formTracker.frmBarbell_Wrist_Curls_Sheet.Show()
    End Sub
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        If formTracker.frmHammer_Curls_Sheet Is Nothing Then
            formTracker.frmHammer_Curls_Sheet = New Hammer_Curls_Sheet
        End If
        formTracker.frmHammer_Curls_Sheet.Show()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If formTracker.frmForearm_Exercises_All Is Nothing Then
            formTracker.frmForearm_Exercises_All = New Forearm_Exercises_All
        End If
        formTracker.frmForearm_Exercises_All.Show()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If formTracker.frmhelp_gmv Is Nothing Then
            formTracker.frmhelp_gmv = New help_gmv
        End If
        formTracker.frmhelp_gmv.Show()
    End Sub
End Class
