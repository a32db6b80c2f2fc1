''' <summary>
''' Basic Routine screen of the four-day muscle gain split. Both pages sit at the same spot; page 1
''' starts on top because its panel is added to the form's controls first.
''' </summary>
Public Class fourday_musclegain

    ''' <summary>
    ''' InitializeComponent must run before any handler here, because it creates the controls and
    ''' assigns the fields that the Handles clauses are wired to.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Required for Windows Form Designer support
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The old instance is closed before its formTracker reference is overwritten, so the previous
    ''' start screen does not stay open behind the new one; every press shows a newly built wizard.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub

    ''' <summary>
    ''' The two panels overlap at the same place, so BringToFront alone switches pages: PictureBox21
    ''' raises panel_fourday_musclegainB, and PictureBox22 below raises the first page again. No
    ''' panel is hidden or moved.
    ''' </summary>
    Private Sub PictureBox21_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox21.Click
        panel_fourday_musclegainB.BringToFront()
    End Sub

    Private Sub PictureBox22_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox22.Click
        panel_fourday_musclegain.BringToFront()
    End Sub

    ''' <summary>
    ''' Each muscle group page is created on the first tap and kept in formTracker. The two Abs
    ''' buttons (Day 1 and Day 3) share one form, as do the two Calves buttons (Day 2 and Day 4).
    ''' </summary>
    Private Sub Button28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button28.Click
        If formTracker.frmchest_exercises Is Nothing Then
            formTracker.frmchest_exercises = New chest_exercises
        End If
        ' Because the instance is kept rather than rebuilt, a second tap reuses the page exactly
        ' as it was left.
        formTracker.frmchest_exercises.Show()
    End Sub

    Private Sub Button29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button29.Click
        If formTracker.frmshoulder_exercises Is Nothing Then
            formTracker.frmshoulder_exercises = New shoulder_exercises
        End If
        formTracker.frmshoulder_exercises.Show()
    End Sub

    Private Sub Button30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button30.Click
        If formTracker.frmcalf_exercises Is Nothing Then
            formTracker.frmcalf_exercises = New calf_exercises
        End If
        formTracker.frmcalf_exercises.Show()
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        If formTracker.frmquad_exercises Is Nothing Then
            formTracker.frmquad_exercises = New quad_exercises
        End If
        formTracker.frmquad_exercises.Show()
    End Sub

    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click
        If formTracker.frmcalf_exercises Is Nothing Then
            formTracker.frmcalf_exercises = New calf_exercises
        End If
        formTracker.frmcalf_exercises.Show()
    End Sub

    Private Sub Button32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button32.Click
        If formTracker.frmHamstring_Exercises Is Nothing Then
            formTracker.frmHamstring_Exercises = New Hamstring_Exercises
        End If
        formTracker.frmHamstring_Exercises.Show()
    End Sub

    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        If formTracker.frmab_exercises Is Nothing Then
            formTracker.frmab_exercises = New ab_exercises
        End If
        formTracker.frmab_exercises.Show()
    End Sub

    Private Sub Button31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button31.Click
        If formTracker.frmab_exercises Is Nothing Then
            formTracker.frmab_exercises = New ab_exercises
        End If
        formTracker.frmab_exercises.Show()
    End Sub

    Private Sub Button33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button33.Click
        If formTracker.frmBack_exercises Is Nothing Then
            formTracker.frmBack_exercises = New Back_exercises
        End If
        formTracker.frmBack_exercises.Show()
    End Sub

    Private Sub Button54_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button54.Click
        If formTracker.frmBicep_Exercises Is Nothing Then
            formTracker.frmBicep_Exercises = New Bicep_Exercises
        End If
        formTracker.frmBicep_Exercises.Show()
    End Sub

    Private Sub Button53_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button53.Click
        If formTracker.frmTricep_Exercises Is Nothing Then
            formTracker.frmTricep_Exercises = New Tricep_Exercises
        End If
        formTracker.frmTricep_Exercises.Show()
    End Sub

    ''' <summary>
    ''' The overview is built once and then reused, like the muscle group pages, unlike the routine
    ''' screens opened from cmbRoutines.
    ''' </summary>
    Private Sub routineOverviewBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles routineOverviewBtn.Click
        If formTracker.frmroutine_overview Is Nothing Then
            formTracker.frmroutine_overview = New routine_overview
        End If
        formTracker.frmroutine_overview.Show()
    End Sub

    Private Sub fourday_musclegain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load fires once per instance, on first display. This is where the combo gets its
        ' entries, so they exist before any selection event can run gotoRoutine.
        Call loadRoutines()
    End Sub
    ''' <summary>
    ''' Index 0 is a prompt rather than a routine. Setting SelectedIndex to 0 raises
    ''' SelectedIndexChanged, and gotoRoutine finds no match for "--Change Routine--", so no routine
    ''' opens during load.
    ''' </summary>
    Sub loadRoutines()
        cmbRoutines.Items.Add("--Change Routine--")
        cmbRoutines.Items.Add("German Volume Training")
        cmbRoutines.Items.Add("Supersets")
        cmbRoutines.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Picking the entry that is already selected raises no event, so reselecting the current
    ''' routine does nothing.
    ''' </summary>
    Private Sub cmbRoutines_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRoutines.SelectedIndexChanged
        Call gotoRoutine()
    End Sub
    ''' <summary>
    ''' Compares cmbRoutines.Text with literal strings that must match the items added in
    ''' loadRoutines exactly. For example, choosing "German Volume Training" (index 1) runs only the
    ''' first branch and leaves the supersets form untouched.
    ''' </summary>
    Sub gotoRoutine()
        If cmbRoutines.Text = "German Volume Training" Then
            ' Any routine form already held is closed and a new one built, so each choice opens
            ' the routine from its initial state. The four-day routines use their own formTracker
            ' fields, separate from the five-day ones.
            If formTracker.frmfourday_gmv Is Nothing Then
                formTracker.frmfourday_gmv = New fourday_gmv
            Else
                formTracker.frmfourday_gmv.Close()
                formTracker.frmfourday_gmv = New fourday_gmv
            End If
            formTracker.frmfourday_gmv.Show()
        End If
        If cmbRoutines.Text = "Supersets" Then
            If formTracker.frmfourday_supersets Is Nothing Then
                formTracker.frmfourday_supersets = New fourday_supersets
            Else
                formTracker.frmfourday_supersets.Close()
                formTracker.frmfourday_supersets = New fourday_supersets
            End If
            formTracker.frmfourday_supersets.Show()
        End If
    End Sub

End Class
