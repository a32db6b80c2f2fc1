''' <summary>
''' Back superset screen with Chins and Seated Cable Rows, each with a demonstration button and a
''' worksheet picture, plus lists, help and home. Each target screen is held in a shared reference
''' and created only on first use.
''' </summary>
Public Class supersets_Back_exercises
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "


    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        ' Workout Wizard
        If frmWorkoutWizard Is Nothing Then
            frmWorkoutWizard = New WorkoutWizard()
        Else
            ' The home screen alone is rebuilt on every tap. Its old instance is closed before a
            ' new one replaces the reference, so home always opens fresh rather than with its last
            ' state.
            frmWorkoutWizard.Close()
            frmWorkoutWizard = New WorkoutWizard()
        End If
        frmWorkoutWizard.Show()

    End Sub
    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If frmMachine_Pullovers Is Nothing Then
            frmMachine_Pullovers = New Machine_Pullovers()
        Else
            ' Do not close form & reinit - panel not visible
        End If

        frmMachine_Pullovers.Show()
    End Sub
    Private Sub Button143_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button143.Click
        ' A new form is built only while the shared reference is Nothing. Later taps show that
        ' same instance, so anything entered on it stays in place.
        If frmChins Is Nothing Then
            frmChins = New Chins()
        Else
            ' Do not close form & reinit - panel not visible
        End If

        frmChins.Show()
    End Sub
    Private Sub Button142_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button142.Click
        If frmSeated_Cable_Rows Is Nothing Then
            frmSeated_Cable_Rows = New Seated_Cable_Rows()
        Else
            ' Do not close form & reinit - panel not visible
        End If

        frmSeated_Cable_Rows.Show()
    End Sub
    Private Sub Button140_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If frmReverse_Grip_Barbell_Rows Is Nothing Then
            frmReverse_Grip_Barbell_Rows = New Reverse_Grip_Barbell_Rows()
        Else
            ' Do not close form & reinit - panel not visible
        End If

        frmReverse_Grip_Barbell_Rows.Show()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Pictures - to bring up appropriate worksheet form
        If frmMachine_Pullovers_Sheet Is Nothing Then
            frmMachine_Pullovers_Sheet = New Machine_Pullovers_Sheet()
        Else
            ' Do not close form & reinit - panel not visible
        End If

        frmMachine_Pullovers_Sheet.Show()
    End Sub
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Pictures - to bring up appropriate worksheet form
        If frmReverse_Grip_Barbell_Rows_Sheet Is Nothing Then
            frmReverse_Grip_Barbell_Rows_Sheet = New Reverse_Grip_Barbell_Rows_Sheet()
        Else
            ' Do not close form & reinit - panel not visible
        End If

        frmReverse_Grip_Barbell_Rows_Sheet.Show()
    End Sub
    ''' <summary>
    ''' The picture beside Seated Cable Rows opens its worksheet, following the same create-once,
    ''' show-again rule as the buttons.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        ' Pictures - to bring up appropriate worksheet form
        If frmSeated_Cable_Rows_Sheet Is Nothing Then
            frmSeated_Cable_Rows_Sheet = New Seated_Cable_Rows_Sheet()
        Else
            ' Do not close form & reinit - panel not visible
        End If

        frmSeated_Cable_Rows_Sheet.Show()
    End Sub
    ''' <summary>
    ''' The picture beside Chins opens the Chins worksheet the same way.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        ' Pictures - to bring up appropriate worksheet form
        If frmChins_Sheet Is Nothing Then
            frmChins_Sheet = New Chins_Sheet()
        Else
            ' Do not close form & reinit - panel not visible
        End If

        frmChins_Sheet.Show()
    End Sub

    ''' <summary>
    ''' A list opened earlier is shown again as the existing instance, not built anew.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Find ALL lat exercises by calling reports form
        If frmLat_Exercises_All Is Nothing Then
            frmLat_Exercises_All = New Lat_Exercises_All()
        Else

            ' Do not close form & reinit - panel not visible
        End If

        frmLat_Exercises_All.Show()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Find ALL midback exercises by calling reports form
        If frmMidback_Exercises_All Is Nothing Then
            frmMidback_Exercises_All = New Midback_Exercises_All()
        Else

            ' Do not close form & reinit - panel not visible
        End If

        frmMidback_Exercises_All.Show()
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Calling Help form
        If frmhelp_supersets Is Nothing Then
            frmhelp_supersets = New help_supersets()
        Else

            ' Do not close form & reinit - panel not visible
        End If

        frmhelp_supersets.Show()
    End Sub

#End Region


End Class
