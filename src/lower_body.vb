''' <summary>
''' Windows Form that serves as the lower-body menu and routes the user to other screens. Two
''' picture boxes switch which of two panels is in front. The exercise and overview buttons each
''' open a form held in an frm-prefixed variable, creating it on first use and reusing it after
''' that. The menu item instead always rebuilds the WorkoutWizard screen.
''' </summary>
Public Class lower_body

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Unlike the buttons below, this always shows a fresh WorkoutWizard: any open one is closed
    ''' first, so its state is discarded.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        'make sure that the home screen exists
        If frmWorkoutWizard Is Nothing Then
            frmWorkoutWizard = New WorkoutWizard()
        Else
            'if it does then remove it
            frmWorkoutWizard.Close()
            'replace it with the new one
            frmWorkoutWizard = New WorkoutWizard()
        End If
        'show the new screen
        frmWorkoutWizard.Show()
    End Sub

    Private Sub PictureBox41_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox41.Click
        ' The picture boxes act as a toggle: this shows lowerbodyB_panel, and PictureBox42 brings
        ' lowerbody_panel back.
        lowerbodyB_panel.BringToFront()
    End Sub

    Private Sub PictureBox42_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox42.Click
        lowerbody_panel.BringToFront()
    End Sub

    Private Sub Button124_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button124.Click
        ' The form is created only when the variable is Nothing, so later clicks show the same
        ' instance.
        If frmshaping_quad_exercises Is Nothing Then
            frmshaping_quad_exercises = New shaping_quad_exercises()
        End If
        frmshaping_quad_exercises.Show()
    End Sub

    Private Sub Button119_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button119.Click
        ' Same create-once, then show pattern as the quad button.
        If frmshapingHamstring_Exercises Is Nothing Then
            frmshapingHamstring_Exercises = New shapingHamstring_Exercises()
        End If
        frmshapingHamstring_Exercises.Show()
    End Sub

    Private Sub Button112_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button112.Click
        If frmshaping_thigh_exercises Is Nothing Then
            frmshaping_thigh_exercises = New shaping_thigh_exercises()
        End If
        frmshaping_thigh_exercises.Show()
    End Sub

    Private Sub Button116_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button116.Click
        If frmshaping_calf_exercises Is Nothing Then
            frmshaping_calf_exercises = New shaping_calf_exercises()
        End If
        frmshaping_calf_exercises.Show()
    End Sub

    Private Sub routineOverviewBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles routineOverviewBtn.Click
        If frmroutine_overview Is Nothing Then
            frmroutine_overview = New routine_overview
        End If
        frmroutine_overview.Show()
    End Sub
End Class
