' Serves as a four-day shaping routine screen that opens other forms from its buttons and menu
' item. Two picture boxes flip between two panels by bringing one to the front. Each exercise
' button creates its form only on first click, stores it in a form variable held outside this
' class, and shows that same instance on later clicks. Because those variables are shared, any
' other code that sets or clears them changes which instance these handlers show.
Imports System.Data.SqlServerCe
Imports System.Data.SqlTypes

Public Class sfourday

    ''' <summary>
    ''' Unlike the exercise buttons, the wizard is rebuilt on every click: an existing instance is
    ''' closed first, so only the newest one stays in frmWorkoutWizard.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If (frmWorkoutWizard Is Nothing) Then
            frmWorkoutWizard = New WorkoutWizard()
        Else
            frmWorkoutWizard.Close()
            frmWorkoutWizard = New WorkoutWizard()
        End If
        frmWorkoutWizard.Show()
    End Sub

    ''' <summary>
    ''' Neither panel is hidden. Clicking only changes their z-order, so the panel shown is
    ''' whichever was brought forward last.
    ''' </summary>
    Private Sub PictureBox32_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox32.Click
        panel_fourday_shapingB.BringToFront()
    End Sub

    Private Sub PictureBox35_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox35.Click
        panel_fourday_shaping.BringToFront()
    End Sub

    ''' <summary>
    ''' When the variable is Nothing, a new form is created; otherwise the stored instance is
    ''' reused, keeping whatever state it already holds. The other exercise handlers and the
    ''' overview button follow the same steps.
    ''' </summary>
    Private Sub Button85_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button85.Click

        If (frmshaping_chest_exercises Is Nothing) Then
            frmshaping_chest_exercises = New shaping_chest_exercises
        End If
        frmshaping_chest_exercises.Show()
    End Sub

    Private Sub Button84_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button84.Click

        If (frmshaping_shoulder_exercises Is Nothing) Then
            frmshaping_shoulder_exercises = New shaping_shoulder_exercises
        End If
        frmshaping_shoulder_exercises.Show()

    End Sub
    Private Sub Button92_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button92.Click

        If (frmshaping_calf_exercises Is Nothing) Then
            frmshaping_calf_exercises = New shaping_calf_exercises
        End If
        frmshaping_calf_exercises.Show()

    End Sub
    Private Sub Button89_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button89.Click

        If (frmshaping_quad_exercises Is Nothing) Then
            frmshaping_quad_exercises = New shaping_quad_exercises
        End If
        frmshaping_quad_exercises.Show()

    End Sub
    ''' <summary>
    ''' Opens the same calf form as Button92, since both test and fill frmshaping_calf_exercises.
    ''' </summary>
    Private Sub Button102_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button102.Click

        If (frmshaping_calf_exercises Is Nothing) Then
            frmshaping_calf_exercises = New shaping_calf_exercises
        End If
        frmshaping_calf_exercises.Show()

    End Sub
    Private Sub Button82_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button82.Click

        If (frmshapingHamstring_Exercises Is Nothing) Then
            frmshapingHamstring_Exercises = New shapingHamstring_Exercises
        End If
        frmshapingHamstring_Exercises.Show()

    End Sub
    Private Sub Button81_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button81.Click

        If (frmshaping_ab_exercises Is Nothing) Then
            frmshaping_ab_exercises = New shaping_ab_exercises
        End If
        frmshaping_ab_exercises.Show()

    End Sub
    ''' <summary>
    ''' Button88 shares this frmshaping_ab_exercises instance, so whichever of the two is clicked
    ''' first creates it.
    ''' </summary>
    Private Sub Button88_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button88.Click

        If (frmshaping_ab_exercises Is Nothing) Then
            frmshaping_ab_exercises = New shaping_ab_exercises
        End If
        frmshaping_ab_exercises.Show()

    End Sub
    Private Sub Button83_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button83.Click

        If (frmshaping_Back_exercises Is Nothing) Then
            frmshaping_Back_exercises = New shaping_Back_exercises
        End If
        frmshaping_Back_exercises.Show()

    End Sub
    Private Sub Button103_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button103.Click

        If (frmshaping_Bicep_Exercises Is Nothing) Then
            frmshaping_Bicep_Exercises = New shaping_Bicep_Exercises
        End If
        frmshaping_Bicep_Exercises.Show()

    End Sub
    Private Sub Button94_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button94.Click

        If (frmshaping_Tricep_Exercises Is Nothing) Then
            frmshaping_Tricep_Exercises = New shaping_Tricep_Exercises
        End If
        frmshaping_Tricep_Exercises.Show()

    End Sub
    Private Sub Button91_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button91.Click

        If (frmshaping_thigh_exercises Is Nothing) Then
            frmshaping_thigh_exercises = New shaping_thigh_exercises
        End If
        frmshaping_thigh_exercises.Show()

    End Sub

    ''' <summary>
    ''' The routine overview is created once and reused, like the exercise forms, not rebuilt like
    ''' the wizard.
    ''' </summary>
    Private Sub routineOverviewBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles routineOverviewBtn.Click
        If (frmroutine_overview Is Nothing) Then
            frmroutine_overview = New routine_overview()
        End If
        frmroutine_overview.Show()

    End Sub


End Class
