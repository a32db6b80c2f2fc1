''' <summary>
''' Serves as a navigation screen for back exercises, where every click handler opens another form
''' and keeps it in a field on formTracker rather than on this class. Most handlers create their
''' form only when that field is Nothing, and otherwise show the stored one, so repeated clicks
''' reuse one window per exercise or sheet. The menu handler is the exception: it discards any
''' existing wizard and starts a new one. Buttons open exercise forms, picture boxes open the
''' matching sheet forms, and Button1 and Button2 open the two grouped lists.
''' </summary>
Public Class shaping_Back_exercises

    ''' <summary>
    ''' Unlike the other handlers, this one never reuses the tracked wizard. An existing one is
    ''' closed first, so the old window does not stay open beside the new one, and the field then
    ''' points at a fresh instance.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        End If

        ' Reached on both branches, so the wizard is shown whether it was just created or
        ' replaced.
        formTracker.frmWorkoutWizard.Show()
    End Sub

    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button138.Click
        ' Lazy creation means the first click builds the form, and later clicks find the field
        ' already set and call Show again on that same object.
        If formTracker.frmMachine_Pullovers Is Nothing Then
            formTracker.frmMachine_Pullovers = New Machine_Pullovers
        End If

        formTracker.frmMachine_Pullovers.Show()
    End Sub

    Private Sub Button143_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button143.Click
        If formTracker.frmChins Is Nothing Then
            formTracker.frmChins = New Chins
        End If

        formTracker.frmChins.Show()
    End Sub

    Private Sub Button142_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button142.Click
        If formTracker.frmSeated_Cable_Rows Is Nothing Then
            formTracker.frmSeated_Cable_Rows = New Seated_Cable_Rows
        End If

        formTracker.frmSeated_Cable_Rows.Show()
    End Sub

    Private Sub Button140_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button140.Click
        If formTracker.frmReverse_Grip_Barbell_Rows Is Nothing Then
            formTracker.frmReverse_Grip_Barbell_Rows = New Reverse_Grip_Barbell_Rows
        End If

        formTracker.frmReverse_Grip_Barbell_Rows.Show()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        ' Picture-box handlers use the same create-once pattern for the sheet forms. Each sheet
        ' form is tracked in its own field, separate from its exercise form.
        If formTracker.frmMachine_Pullovers_Sheet Is Nothing Then
            formTracker.frmMachine_Pullovers_Sheet = New Machine_Pullovers_Sheet
        End If

        formTracker.frmMachine_Pullovers_Sheet.Show()
    End Sub


    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        If formTracker.frmReverse_Grip_Barbell_Rows_Sheet Is Nothing Then
            formTracker.frmReverse_Grip_Barbell_Rows_Sheet = New Reverse_Grip_Barbell_Rows_Sheet
        End If

        formTracker.frmReverse_Grip_Barbell_Rows_Sheet.Show()
    End Sub

    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        If formTracker.frmSeated_Cable_Rows_Sheet Is Nothing Then
            formTracker.frmSeated_Cable_Rows_Sheet = New Seated_Cable_Rows_Sheet
        End If

        formTracker.frmSeated_Cable_Rows_Sheet.Show()
    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        If formTracker.frmChins_Sheet Is Nothing Then
            formTracker.frmChins_Sheet = New Chins_Sheet
        End If

        formTracker.frmChins_Sheet.Show()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The grouped-list forms follow the same lazy pattern, so one instance is created on the
        ' first click and shown again afterwards.
        If formTracker.frmLat_Exercises_All Is Nothing Then
            formTracker.frmLat_Exercises_All = New Lat_Exercises_All
        End If

        formTracker.frmLat_Exercises_All.Show()
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If formTracker.frmMidback_Exercises_All Is Nothing Then
            formTracker.frmMidback_Exercises_All = New Midback_Exercises_All
        End If

        formTracker.frmMidback_Exercises_All.Show()
    End Sub
End Class
