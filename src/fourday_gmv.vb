''' <summary>
''' A form that serves as a routine's navigation hub. Its buttons open exercise-list forms stored in
''' shared fields on formTracker, and its two picture boxes switch which of two panels is on top. A
''' combo box sends the user to another routine form. Exercise forms are created on the first click
''' and reused afterwards, while the wizard and routine forms are closed and rebuilt on every
''' request. On load the combo box is filled and its placeholder selected, which runs gotoRoutine
''' once; no branch matches the placeholder, so nothing opens then.
''' </summary>
Public Class fourday_gmv

    ''' <summary>
    ''' The controls used by the handlers below, including cmbRoutines and both panels, exist only
    ''' after InitializeComponent has run.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Required for Windows Form Designer support
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Any wizard already held in formTracker is closed before a new one replaces it. The shared
    ''' field therefore keeps only the newest instance, and each click shows a fresh wizard.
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
    ''' The two picture boxes swap the stacked panels by z-order. Each brings the other panel to the
    ''' front, and neither panel is hidden or disposed.
    ''' </summary>
    Private Sub PictureBox21_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox21.Click
        panel_fourday_musclegainB.BringToFront()
    End Sub

    Private Sub PictureBox22_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox22.Click
        panel_fourday_musclegain.BringToFront()
    End Sub

    ''' <summary>
    ''' Create-once pattern, used by every exercise button. The instance stored in formTracker is
    ''' built on the first click and shown again on later clicks, so whatever it displays carries
    ''' over between clicks.
    ''' </summary>
    Private Sub Button28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button28.Click
        If formTracker.frmgmv_chest_exercises Is Nothing Then
            formTracker.frmgmv_chest_exercises = New gmv_chest_exercises
        End If
        formTracker.frmgmv_chest_exercises.Show()
    End Sub

    Private Sub Button29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button29.Click
        If formTracker.frmgmv_Shoulder_exercises Is Nothing Then
            formTracker.frmgmv_Shoulder_exercises = New gmv_Shoulder_exercises
        End If
        formTracker.frmgmv_Shoulder_exercises.Show()
    End Sub

    Private Sub Button30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button30.Click
        If formTracker.frmgmv_calf_exercises Is Nothing Then
            formTracker.frmgmv_calf_exercises = New gmv_calf_exercises
        End If
        formTracker.frmgmv_calf_exercises.Show()
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        If formTracker.frmgmv_quad_exercises Is Nothing Then
            formTracker.frmgmv_quad_exercises = New gmv_quad_exercises
        End If
        formTracker.frmgmv_quad_exercises.Show()
    End Sub

    ''' <summary>
    ''' This uses the same shared field as Button30, so both buttons bring up one calf form.
    ''' </summary>
    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click
        If formTracker.frmgmv_calf_exercises Is Nothing Then
            formTracker.frmgmv_calf_exercises = New gmv_calf_exercises
        End If
        formTracker.frmgmv_calf_exercises.Show()
    End Sub

    Private Sub Button32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button32.Click
        If formTracker.frmgmv_Hamstring_Exercises Is Nothing Then
            formTracker.frmgmv_Hamstring_Exercises = New gmv_Hamstring_Exercises
        End If
        formTracker.frmgmv_Hamstring_Exercises.Show()
    End Sub

    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        If formTracker.frmgmv_ab_exercises Is Nothing Then
            formTracker.frmgmv_ab_exercises = New gmv_ab_exercises
        End If
        formTracker.frmgmv_ab_exercises.Show()
    End Sub

    ''' <summary>
    ''' This uses the same shared field as Button24, so both buttons show one ab form instance.
    ''' </summary>
    Private Sub Button31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button31.Click
        If formTracker.frmgmv_ab_exercises Is Nothing Then
            formTracker.frmgmv_ab_exercises = New gmv_ab_exercises
        End If
        formTracker.frmgmv_ab_exercises.Show()
    End Sub

    Private Sub Button33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button33.Click
        If formTracker.frmgmv_Back_exercises Is Nothing Then
            formTracker.frmgmv_Back_exercises = New gmv_Back_exercises
        End If
        formTracker.frmgmv_Back_exercises.Show()
    End Sub

    Private Sub Button54_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button54.Click
        If formTracker.frmgmv_Bicep_Exercises Is Nothing Then
            formTracker.frmgmv_Bicep_Exercises = New gmv_Bicep_Exercises
        End If
        formTracker.frmgmv_Bicep_Exercises.Show()
    End Sub

    Private Sub Button53_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button53.Click
        If formTracker.frmgmv_Tricep_Exercises Is Nothing Then
            formTracker.frmgmv_Tricep_Exercises = New gmv_Tricep_Exercises
        End If
        formTracker.frmgmv_Tricep_Exercises.Show()
    End Sub

    Private Sub routineOverviewBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles routineOverviewBtn.Click
        If formTracker.frmroutine_overview Is Nothing Then
            formTracker.frmroutine_overview = New routine_overview
        End If
        formTracker.frmroutine_overview.Show()
    End Sub

    Private Sub fourday_gmv_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call loadRoutines()
    End Sub
    ''' <summary>
    ''' The placeholder is added first, so it sits at index 0. Setting SelectedIndex from -1 to 0
    ''' raises SelectedIndexChanged. Each further call would add all three entries again.
    ''' </summary>
    Sub loadRoutines()
        cmbRoutines.Items.Add("--Change Routine--")
        cmbRoutines.Items.Add("Basic Routine")
        cmbRoutines.Items.Add("Supersets")
        cmbRoutines.SelectedIndex = 0
    End Sub
    Private Sub cmbRoutines_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRoutines.SelectedIndexChanged
        Call gotoRoutine()
    End Sub
    ''' <summary>
    ''' The choice is matched against the combo box's displayed text, so each string here must equal
    ''' an entry added in loadRoutines exactly. Text that matches no branch, such as the
    ''' placeholder, does nothing.
    ''' </summary>
    Sub gotoRoutine()
        If cmbRoutines.Text = "Basic Routine" Then
            ' The old form is closed before it is replaced. For example, choosing "Basic Routine",
            ' then the placeholder, then "Basic Routine" again leaves one open form, the second
            ' one.
            If formTracker.frmfourday_musclegain Is Nothing Then
                formTracker.frmfourday_musclegain = New fourday_musclegain
            Else
                formTracker.frmfourday_musclegain.Close()
                formTracker.frmfourday_musclegain = New fourday_musclegain
            End If
            formTracker.frmfourday_musclegain.Show()
        End If
        If cmbRoutines.Text = "Drop Sets" Then
        End If
        If cmbRoutines.Text = "German Volume Training" Then
        End If
        If cmbRoutines.Text = "Rest-Pause" Then
        End If
        ' The same close-and-recreate steps as the basic routine, applied to the shared supersets
        ' field.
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
