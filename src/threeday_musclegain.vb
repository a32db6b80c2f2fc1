''' <summary>
''' Basic Routine screen of the three-day muscle gain split. Each muscle group button opens that
''' group's Basic Routine page, and the routine list opens the three-day split of the other
''' routines. Form instances are kept in formTracker.
''' </summary>
Public Class threeday_musclegain

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Same close-and-recreate pattern as the other routine screens: the home form is rebuilt on
        ' every tap.
        If frmWorkoutWizard Is Nothing Then
            frmWorkoutWizard = New WorkoutWizard()
        Else
            frmWorkoutWizard.Close()
            frmWorkoutWizard = New WorkoutWizard()
        End If
        frmWorkoutWizard.Show()
    End Sub

    Private Sub threeday_musclegain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadRoutines()
    End Sub

    ''' <summary>
    ''' Each muscle group page keeps one shared instance, created on the first tap and shown again
    ''' on later taps.
    ''' </summary>
    Private Sub Button44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button44.Click
        If frmchest_exercises Is Nothing Then
            frmchest_exercises = New chest_exercises()
        End If
        frmchest_exercises.Show()
    End Sub

    Private Sub Button43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button43.Click
        If frmshoulder_exercises Is Nothing Then
            frmshoulder_exercises = New shoulder_exercises()
        End If
        frmshoulder_exercises.Show()
    End Sub

    Private Sub Button42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button42.Click
        If frmcalf_exercises Is Nothing Then
            frmcalf_exercises = New calf_exercises()
        End If
        frmcalf_exercises.Show()
    End Sub

    Private Sub Button39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button39.Click
        If frmquad_exercises Is Nothing Then
            frmquad_exercises = New quad_exercises()
        End If
        frmquad_exercises.Show()
    End Sub

    Private Sub Button38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button38.Click
        If frmHamstring_Exercises Is Nothing Then
            frmHamstring_Exercises = New Hamstring_Exercises()
        End If
        frmHamstring_Exercises.Show()
    End Sub

    Private Sub Button37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button37.Click
        If frmab_exercises Is Nothing Then
            frmab_exercises = New ab_exercises()
        End If
        frmab_exercises.Show()
    End Sub

    Private Sub Button36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button36.Click
        If frmBack_exercises Is Nothing Then
            frmBack_exercises = New Back_exercises()
        End If
        frmBack_exercises.Show()
    End Sub

    Private Sub Button35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button35.Click
        If frmBicep_Exercises Is Nothing Then
            frmBicep_Exercises = New Bicep_Exercises()
        End If
        frmBicep_Exercises.Show()
    End Sub

    ''' <summary>
    ''' Button34 through Button39 (Days 2 and 3) start disabled in the designer, as on the German
    ''' Volume Training and Supersets three-day pages, so these handlers run only if those buttons
    ''' are enabled elsewhere.
    ''' </summary>
    Private Sub Button34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button34.Click
        If frmTricep_Exercises Is Nothing Then
            frmTricep_Exercises = New Tricep_Exercises()
        End If
        frmTricep_Exercises.Show()
    End Sub

    Public Sub loadRoutines()
        cmbRoutines.Items.Add("--Change Routine--")
        cmbRoutines.Items.Add("German Volume Training")
        cmbRoutines.Items.Add("Supersets")
        ' Index 0 is a placeholder that no branch of gotoRoutine matches, so selecting it here
        ' opens no routine form while the form loads.
        cmbRoutines.SelectedIndex = 0
    End Sub

    Private Sub cmbRoutines_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRoutines.SelectedIndexChanged
        gotoRoutine()
    End Sub

    ''' <summary>
    ''' Dispatches on the displayed item text, so each test string must match the text added in
    ''' loadRoutines exactly.
    ''' </summary>
    Public Sub gotoRoutine()
        If cmbRoutines.Text = "German Volume Training" Then
            If frmGermanVolumeTraining Is Nothing Then
                frmGermanVolumeTraining = New GermanVolumeTraining()
            Else
                frmGermanVolumeTraining.Close()
                frmGermanVolumeTraining = New GermanVolumeTraining()
            End If
            frmGermanVolumeTraining.Show()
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

    Private Sub routineOverviewBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles routineOverviewBtn.Click
        If frmroutine_overview Is Nothing Then
            frmroutine_overview = New routine_overview()
        End If
        frmroutine_overview.Show()
    End Sub

End Class
