''' <summary>
''' A navigation form that opens other forms: its buttons open exercise forms for each muscle group
''' and a routine overview, its menu item opens a workout wizard, and its combo box opens a routine
''' form. Every opened form is held in a shared field on formTracker rather than in a local
''' variable. The exercise and overview handlers create a form only when its field is Nothing and
''' otherwise show the instance already held there. The wizard and routine handlers close any
''' existing form and replace it with a new one. On load, loadRoutines fills the combo box, and
''' setting the selected index there fires the change handler, which calls gotoRoutine.
''' </summary>
Public Class Supersets

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Closing the old wizard before assigning a new one leaves only the newest wizard open through
    ''' this handler, and each click starts from a fresh form.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub

    Private Sub Supersets_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.loadRoutines()
    End Sub

    ''' <summary>
    ''' The form is created only when the shared field is empty. Otherwise the same instance is
    ''' shown again with whatever state it had. The other muscle-group buttons below repeat this
    ''' pattern, each with its own field.
    ''' </summary>
    Private Sub Button44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button44.Click
        If formTracker.frmsupersets_chest_exercises Is Nothing Then
            formTracker.frmsupersets_chest_exercises = New supersets_chest_exercises()
        End If
        formTracker.frmsupersets_chest_exercises.Show()
    End Sub

    Private Sub Button43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button43.Click
        If formTracker.frmsupersets_shoulder_exercises Is Nothing Then
            formTracker.frmsupersets_shoulder_exercises = New supersets_shoulder_exercises()
        End If
        formTracker.frmsupersets_shoulder_exercises.Show()
    End Sub

    Private Sub Button42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button42.Click
        If formTracker.frmsupersets_calf_exercises Is Nothing Then
            formTracker.frmsupersets_calf_exercises = New supersets_calf_exercises()
        End If
        formTracker.frmsupersets_calf_exercises.Show()
    End Sub

    Private Sub Button39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button39.Click
        If formTracker.frmsupersets_quad_exercises Is Nothing Then
            formTracker.frmsupersets_quad_exercises = New supersets_quad_exercises()
        End If
        formTracker.frmsupersets_quad_exercises.Show()
    End Sub

    Private Sub Button38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button38.Click
        If formTracker.frmsupersets_Hamstring_Exercises Is Nothing Then
            formTracker.frmsupersets_Hamstring_Exercises = New supersets_Hamstring_Exercises()
        End If
        formTracker.frmsupersets_Hamstring_Exercises.Show()
    End Sub

    Private Sub Button37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button37.Click
        If formTracker.frmsupersets_ab_exercises Is Nothing Then
            formTracker.frmsupersets_ab_exercises = New supersets_ab_exercises()
        End If
        formTracker.frmsupersets_ab_exercises.Show()
    End Sub

    Private Sub Button36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button36.Click
        If formTracker.frmsupersets_Back_exercises Is Nothing Then
            formTracker.frmsupersets_Back_exercises = New supersets_Back_exercises()
        End If
        formTracker.frmsupersets_Back_exercises.Show()
    End Sub

    Private Sub Button35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button35.Click
        If formTracker.frmsupersets_Bicep_Exercises Is Nothing Then
            formTracker.frmsupersets_Bicep_Exercises = New supersets_Bicep_Exercises()
        End If
        formTracker.frmsupersets_Bicep_Exercises.Show()
    End Sub

    Private Sub Button34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button34.Click
        If formTracker.frmsupersets_Tricep_Exercises Is Nothing Then
            formTracker.frmsupersets_Tricep_Exercises = New supersets_Tricep_Exercises()
        End If
        formTracker.frmsupersets_Tricep_Exercises.Show()
    End Sub

    Public Sub loadRoutines()
        ' The placeholder at index 0 matches none of the names that gotoRoutine checks, so
        ' choosing it opens nothing.
        Me.cmbRoutines.Items.Add("--Change Routine--")
        Me.cmbRoutines.Items.Add("Basic Routine")
        Me.cmbRoutines.Items.Add("German Volume Training")
        ' Changing the index from -1 to 0 raises SelectedIndexChanged, so gotoRoutine runs once
        ' during load. Because the placeholder matches no branch, that call opens no routine form.
        Me.cmbRoutines.SelectedIndex = 0
    End Sub

    Private Sub cmbRoutines_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRoutines.SelectedIndexChanged
        Me.gotoRoutine()
    End Sub

    ''' <summary>
    ''' Matching uses the displayed text, not the index, so these strings must equal the items added
    ''' in loadRoutines exactly. The checks are separate Ifs, but the text holds one value, so at
    ''' most one branch acts per call.
    ''' </summary>
    Public Sub gotoRoutine()
        If Me.cmbRoutines.Text = "Basic Routine" Then
            If formTracker.frmthreeday_musclegain Is Nothing Then
                formTracker.frmthreeday_musclegain = New threeday_musclegain()
            Else
                ' The open routine form is closed before it is replaced. Reselecting Basic Routine
                ' therefore gives a new form rather than bringing back the earlier one.
                formTracker.frmthreeday_musclegain.Close()
                formTracker.frmthreeday_musclegain = New threeday_musclegain()
            End If

            formTracker.frmthreeday_musclegain.Show()
        End If
        If Me.cmbRoutines.Text = "Drop Sets" Then
        End If
        If Me.cmbRoutines.Text = "German Volume Training" Then
            If formTracker.frmGermanVolumeTraining Is Nothing Then
                formTracker.frmGermanVolumeTraining = New GermanVolumeTraining()
            Else
                ' The same close-and-recreate step as the Basic Routine branch, applied to the
                ' German Volume Training form's field.
                formTracker.frmGermanVolumeTraining.Close()
                formTracker.frmGermanVolumeTraining = New GermanVolumeTraining()
            End If
            formTracker.frmGermanVolumeTraining.Show()
        End If
        If Me.cmbRoutines.Text = "Rest-Pause" Then
        End If
        If Me.cmbRoutines.Text = "Supersets" Then
        End If
    End Sub

    Private Sub routineOverviewBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles routineOverviewBtn.Click
        ' Like the exercise buttons, this reuses any overview instance already held in the shared
        ' field instead of recreating it.
        If formTracker.frmroutine_overview Is Nothing Then
            formTracker.frmroutine_overview = New routine_overview()
        End If
        formTracker.frmroutine_overview.Show()
    End Sub

End Class
