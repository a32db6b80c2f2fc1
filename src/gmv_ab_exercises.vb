''' <summary>
''' Opens other forms from this form's menu item, buttons and picture boxes, each through its own
''' form variable. Most handlers create their form only while that variable is Nothing, then show
''' that same instance on every later click. The menu handler instead closes any existing wizard and
''' shows a new one.
''' </summary>
Public Class gmv_ab_exercises

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If (frmWorkoutWizard Is Nothing) = True Then
            frmWorkoutWizard = New WorkoutWizard  'This is the Form.
        Else
            ' Closing the current wizard before replacing it restarts the wizard from a new
            ' instance on each click instead of reshowing the earlier one.
            frmWorkoutWizard.Close()
            frmWorkoutWizard = New WorkoutWizard
        End If
        frmWorkoutWizard.Show()
    End Sub
    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button138.Click
        ' The first click builds the form, and later clicks call Show on the same object, so
        ' anything entered in it stays.
        If (frmFloor_Crunches Is Nothing) = True Then
            frmFloor_Crunches = New Floor_Crunches  'This is the Form.
        End If
        frmFloor_Crunches.Show()
    End Sub
    Private Sub Button140_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button140.Click
        If (frmLeg_Raises Is Nothing) = True Then
            frmLeg_Raises = New Leg_Raises  'This is the Form.
        End If
        frmLeg_Raises.Show()
    End Sub
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        If (frmFloor_Crunches_Sheet Is Nothing) = True Then
            frmFloor_Crunches_Sheet = New Floor_Crunches_Sheet  'This is the Form.
        End If
        frmFloor_Crunches_Sheet.Show()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        If (frmLying_Leg_Raises_Sheet Is Nothing) = True Then
            frmLying_Leg_Raises_Sheet = New Lying_Leg_Raises_Sheet  'This is the Form.
        End If
        frmLying_Leg_Raises_Sheet.Show()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' This uses the same create-once pattern as the other buttons.
        If (frmab_exercises_all Is Nothing) = True Then
            frmab_exercises_all = New ab_exercises_all  'This is the Form.
        End If
        frmab_exercises_all.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If (frmhelp_gmv Is Nothing) = True Then
            frmhelp_gmv = New help_gmv  'This is the Form.
        End If
        frmhelp_gmv.Show()
    End Sub
End Class
