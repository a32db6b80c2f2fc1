''' <summary>
''' Hosts the main program window, opening other forms from a menu item, a row of exercise buttons,
''' an overview button and a routine drop-down. Each handler works through a form variable kept
''' outside its own call, so that reference survives between clicks. Exercise and overview forms are
''' created once and shown again on later clicks, while the wizard and routine forms are closed and
''' rebuilt on each request. On load, loadRoutines fills the drop-down, and each selection change
''' passes through gotoRoutine, which picks the form to open by the selected text.
''' </summary>
Public Class GermanVolumeTraining

    ''' <summary>
    ''' Closes any wizard already open and shows a new one, so each click starts the wizard from a
    ''' fresh instance instead of bringing back the earlier one.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If frmWorkoutWizard Is Nothing Then
            frmWorkoutWizard = New WorkoutWizard()
        Else
            frmWorkoutWizard.Close()
            frmWorkoutWizard = New WorkoutWizard()
        End If
        frmWorkoutWizard.Show()
    End Sub

    Private Sub GermanVolumeTraining_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadRoutines()
    End Sub

    ''' <summary>
    ''' Creates the chest exercise form on the first click only; later clicks call Show on the same
    ''' instance. The button handlers below follow the same pattern, each with its own form.
    ''' </summary>
    Private Sub Button44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button44.Click
        If frmgmv_chest_exercises Is Nothing Then
            frmgmv_chest_exercises = New gmv_chest_exercises()
        End If
        frmgmv_chest_exercises.Show()
    End Sub

    Private Sub Button43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button43.Click
        If frmgmv_Shoulder_exercises Is Nothing Then
            frmgmv_Shoulder_exercises = New gmv_Shoulder_exercises()
        End If
        frmgmv_Shoulder_exercises.Show()
    End Sub

    Private Sub Button42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button42.Click
        If frmgmv_calf_exercises Is Nothing Then
            frmgmv_calf_exercises = New gmv_calf_exercises()
        End If
        frmgmv_calf_exercises.Show()
    End Sub

    Private Sub Button39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button39.Click
        If frmgmv_quad_exercises Is Nothing Then
            frmgmv_quad_exercises = New gmv_quad_exercises()
        End If
        frmgmv_quad_exercises.Show()
    End Sub

    Private Sub Button38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button38.Click
        If frmgmv_Hamstring_Exercises Is Nothing Then
            frmgmv_Hamstring_Exercises = New gmv_Hamstring_Exercises()
        End If
        frmgmv_Hamstring_Exercises.Show()
    End Sub

    Private Sub Button37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button37.Click
        If frmgmv_ab_exercises Is Nothing Then
            frmgmv_ab_exercises = New gmv_ab_exercises()
        End If
        frmgmv_ab_exercises.Show()
    End Sub

    Private Sub Button36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button36.Click
        If frmgmv_Back_exercises Is Nothing Then
            frmgmv_Back_exercises = New gmv_Back_exercises()
        End If
        frmgmv_Back_exercises.Show()
    End Sub

    Private Sub Button35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button35.Click
        If frmgmv_Bicep_Exercises Is Nothing Then
            frmgmv_Bicep_Exercises = New gmv_Bicep_Exercises()
        End If
        frmgmv_Bicep_Exercises.Show()
    End Sub

    Private Sub Button34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button34.Click
        If frmgmv_Tricep_Exercises Is Nothing Then
            frmgmv_Tricep_Exercises = New gmv_Tricep_Exercises()
        End If
        frmgmv_Tricep_Exercises.Show()
    End Sub


    ''' <summary>
    ''' Item order matters: index 0 is a placeholder that gotoRoutine does not match. Setting
    ''' SelectedIndex from no selection to 0 raises SelectedIndexChanged, so gotoRoutine runs once
    ''' during load, reads the placeholder text and opens nothing. Each call appends the three items
    ''' again.
    ''' </summary>
    Public Sub loadRoutines()
        cmbRoutines.Items.Add("--Change Routine--")
        cmbRoutines.Items.Add("Basic Routine")
        cmbRoutines.Items.Add("Supersets")
        cmbRoutines.SelectedIndex = 0
    End Sub

    Private Sub cmbRoutines_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRoutines.SelectedIndexChanged
        gotoRoutine()
    End Sub

    ''' <summary>
    ''' Matches on the displayed text, so these strings must equal the items added in loadRoutines
    ''' exactly; only Basic Routine and Supersets open a form. For example, picking Supersets closes
    ''' any Supersets form already open, then creates and shows a new one.
    ''' </summary>
    Public Sub gotoRoutine()
        If cmbRoutines.Text = "Basic Routine" Then
            If frmthreeday_musclegain Is Nothing Then
                frmthreeday_musclegain = New threeday_musclegain()
            Else
                frmthreeday_musclegain.Close()
                frmthreeday_musclegain = New threeday_musclegain()
            End If
            frmthreeday_musclegain.Show()
        End If
        If cmbRoutines.Text = "Drop Sets" Then
        End If
        If cmbRoutines.Text = "German Volume Training" Then
        End If
        If cmbRoutines.Text = "Rest-Pause" Then
        End If
        If cmbRoutines.Text = "Supersets" Then
            If frmSupersets Is Nothing Then
                frmSupersets = New Supersets()
            Else
                frmSupersets.Close()
                frmSupersets = New Supersets()
            End If
            frmSupersets.Show()
        End If
    End Sub

    ''' <summary>
    ''' Like the exercise buttons, keeps one overview instance and shows it again on later clicks.
    ''' </summary>
    Private Sub routineOverviewBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles routineOverviewBtn.Click
        If frmroutine_overview Is Nothing Then
            frmroutine_overview = New routine_overview()
        End If
        frmroutine_overview.Show()
    End Sub

End Class
