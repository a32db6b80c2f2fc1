''' <summary>
''' A Windows Form that switches between two overlapping shaping panels and opens the workout
''' wizard, the exercise forms and the routine overview. The menu handler replaces the wizard on
''' every click. Every other opener builds its form only while its shared reference is Nothing and
''' then shows that same instance again on later clicks. Several buttons point at the same
''' reference, so they open one shared window.
''' </summary>
Public Class sfiveday

    ''' <summary>
    ''' The designer setup has to run before any click arrives, because it creates the controls
    ''' named in the Handles clauses below.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' On the first click there is no wizard yet, so one is created and shown.
        If frmWorkoutWizard Is Nothing Then
            frmWorkoutWizard = New WorkoutWizard
            frmWorkoutWizard.Show()
        Else
            ' Any existing wizard is closed before its reference is overwritten, so the old window
            ' does not stay on screen and each click shows a new wizard instance.
            frmWorkoutWizard.Close()
            frmWorkoutWizard = New WorkoutWizard
            frmWorkoutWizard.Show()
        End If

    End Sub

    'form-specific code-begin
    Private Sub PictureBox36_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox36.Click
        ' The two shaping panels share the same area: bringing this one to the front covers the
        ' other, and PictureBox39 does the reverse.
        panel_fiveday_shapingB.BringToFront()
    End Sub
    Private Sub PictureBox39_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox39.Click
        panel_fiveday_shaping.BringToFront()
    End Sub

    Private Sub Button100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button100.Click
        ' The reference is set only while it is Nothing, so repeated clicks reuse the same window
        ' instead of stacking duplicates. The same create-once-then-show pattern repeats in each
        ' exercise handler below.
        If frmshaping_chest_exercises Is Nothing Then
            frmshaping_chest_exercises = New shaping_chest_exercises
        End If
        frmshaping_chest_exercises.Show()
    End Sub

    Private Sub Button97_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button97.Click
        If frmshaping_shoulder_exercises Is Nothing Then
            frmshaping_shoulder_exercises = New shaping_shoulder_exercises
        End If
        frmshaping_shoulder_exercises.Show()
    End Sub

    Private Sub Button93_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button93.Click
        If frmshaping_calf_exercises Is Nothing Then
            frmshaping_calf_exercises = New shaping_calf_exercises
        End If
        frmshaping_calf_exercises.Show()
    End Sub

    Private Sub Button107_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button107.Click
        If frmshaping_quad_exercises Is Nothing Then
            frmshaping_quad_exercises = New shaping_quad_exercises
        End If
        frmshaping_quad_exercises.Show()
    End Sub

    ''' <summary>
    ''' Button93 and Button109 share the calf reference, so whichever is clicked first creates the
    ''' window and the other shows that same instance.
    ''' </summary>
    Private Sub Button109_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button109.Click
        If frmshaping_calf_exercises Is Nothing Then
            frmshaping_calf_exercises = New shaping_calf_exercises
        End If
        frmshaping_calf_exercises.Show()
    End Sub

    Private Sub Button117_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button117.Click
        If frmshapingHamstring_Exercises Is Nothing Then
            frmshapingHamstring_Exercises = New shapingHamstring_Exercises
        End If
        frmshapingHamstring_Exercises.Show()
    End Sub

    Private Sub Button106_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button106.Click
        If frmshaping_ab_exercises Is Nothing Then
            frmshaping_ab_exercises = New shaping_ab_exercises
        End If
        frmshaping_ab_exercises.Show()
    End Sub

    ''' <summary>
    ''' Button106 and Button96 both open the one ab exercises window held in the shared reference.
    ''' </summary>
    Private Sub Button96_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button96.Click
        If frmshaping_ab_exercises Is Nothing Then
            frmshaping_ab_exercises = New shaping_ab_exercises
        End If
        frmshaping_ab_exercises.Show()
    End Sub

    Private Sub Button98_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button98.Click
        If frmshaping_Back_exercises Is Nothing Then
            frmshaping_Back_exercises = New shaping_Back_exercises
        End If
        frmshaping_Back_exercises.Show()
    End Sub

    Private Sub Button113_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button113.Click
        If frmshaping_Bicep_Exercises Is Nothing Then
            frmshaping_Bicep_Exercises = New shaping_Bicep_Exercises
        End If
        frmshaping_Bicep_Exercises.Show()
    End Sub

    Private Sub Button99_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button99.Click
        If frmshaping_Tricep_Exercises Is Nothing Then
            frmshaping_Tricep_Exercises = New shaping_Tricep_Exercises
        End If
        frmshaping_Tricep_Exercises.Show()
    End Sub

    ''' <summary>
    ''' The reference name and the form type here use a capital S, unlike the other shaping
    ''' handlers. They are used exactly as declared.
    ''' </summary>
    Private Sub Button110_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button110.Click
        If frmShaping_Forearm_Exercises Is Nothing Then
            frmShaping_Forearm_Exercises = New Shaping_Forearm_Exercises
        End If
        frmShaping_Forearm_Exercises.Show()
    End Sub

    Private Sub Button95_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button95.Click
        If frmshaping_thigh_exercises Is Nothing Then
            frmshaping_thigh_exercises = New shaping_thigh_exercises
        End If
        frmshaping_thigh_exercises.Show()
    End Sub
    'form-specific code-end

    Private Sub routineOverviewBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles routineOverviewBtn.Click
        ' The routine overview follows the same pattern as the exercise forms: it is created on
        ' the first click and then reused.
        If frmroutine_overview Is Nothing Then
            frmroutine_overview = New routine_overview
        End If
        frmroutine_overview.Show()
    End Sub

End Class
