''' <summary>
''' Acts as the hub screen for a four-day superset routine, opening the other windows of the program
''' from button clicks and a routine picker. Every window it opens is held in a shared field on
''' formTracker, so other screens that use formTracker see the same instances. Exercise buttons
''' create their form only while that field is Nothing and then keep showing the same instance. The
''' wizard and routine screens are closed and rebuilt on each request instead. On load the routine
''' combo box is filled, and every later change of its selection goes through gotoRoutine.
''' </summary>
Public Class fourday_supersets

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        ' The wizard is rebuilt on every click: an existing instance is closed and replaced, so
        ' each click shows a fresh wizard rather than a previously used one.
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If
        ' Show opens the window modelessly, so this form stays usable while the wizard is open.
        formTracker.frmWorkoutWizard.Show()

    End Sub

    Private Sub PictureBox21_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox21.Click
        ' PictureBox21 and PictureBox22 form a pair that swaps which of the two routine panels
        ' sits on top, without creating or hiding either panel.
        panel_fourday_musclegainB.BringToFront()
    End Sub

    Private Sub PictureBox22_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox22.Click
        panel_fourday_musclegain.BringToFront()
    End Sub

    Private Sub Button28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button28.Click
        ' Lazy creation: the chest form is built only the first time, and later clicks call Show
        ' on that same instance.
        If formTracker.frmsupersets_chest_exercises Is Nothing Then
            formTracker.frmsupersets_chest_exercises = New supersets_chest_exercises()
        End If
        formTracker.frmsupersets_chest_exercises.Show()
    End Sub

    Private Sub Button29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button29.Click
        If formTracker.frmsupersets_shoulder_exercises Is Nothing Then
            formTracker.frmsupersets_shoulder_exercises = New supersets_shoulder_exercises()
        End If
        formTracker.frmsupersets_shoulder_exercises.Show()
    End Sub

    Private Sub Button30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button30.Click
        ' Button30 and Button25 both point at the same tracked calf form, so whichever is clicked
        ' first creates it and the other shows that one window.
        If formTracker.frmsupersets_calf_exercises Is Nothing Then
            formTracker.frmsupersets_calf_exercises = New supersets_calf_exercises()
        End If
        formTracker.frmsupersets_calf_exercises.Show()
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        If formTracker.frmsupersets_quad_exercises Is Nothing Then
            formTracker.frmsupersets_quad_exercises = New supersets_quad_exercises()
        End If
        formTracker.frmsupersets_quad_exercises.Show()
    End Sub

    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click
        If formTracker.frmsupersets_calf_exercises Is Nothing Then
            formTracker.frmsupersets_calf_exercises = New supersets_calf_exercises()
        End If
        formTracker.frmsupersets_calf_exercises.Show()
    End Sub

    Private Sub Button32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button32.Click
        If formTracker.frmsupersets_Hamstring_Exercises Is Nothing Then
            formTracker.frmsupersets_Hamstring_Exercises = New supersets_Hamstring_Exercises()
        End If
        formTracker.frmsupersets_Hamstring_Exercises.Show()
    End Sub

    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        ' Button24 and Button31 share the single tracked ab form in the same way as the two calf
        ' buttons.
        If formTracker.frmsupersets_ab_exercises Is Nothing Then
            formTracker.frmsupersets_ab_exercises = New supersets_ab_exercises()
        End If
        formTracker.frmsupersets_ab_exercises.Show()
    End Sub

    Private Sub Button31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button31.Click
        If formTracker.frmsupersets_ab_exercises Is Nothing Then
            formTracker.frmsupersets_ab_exercises = New supersets_ab_exercises()
        End If
        formTracker.frmsupersets_ab_exercises.Show()
    End Sub

    Private Sub Button33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button33.Click
        If formTracker.frmsupersets_Back_exercises Is Nothing Then
            formTracker.frmsupersets_Back_exercises = New supersets_Back_exercises()
        End If
        formTracker.frmsupersets_Back_exercises.Show()
    End Sub

    Private Sub Button54_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button54.Click
        If formTracker.frmsupersets_Bicep_Exercises Is Nothing Then
            formTracker.frmsupersets_Bicep_Exercises = New supersets_Bicep_Exercises()
        End If
        formTracker.frmsupersets_Bicep_Exercises.Show()
    End Sub

    Private Sub Button53_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button53.Click
        If formTracker.frmsupersets_Tricep_Exercises Is Nothing Then
            formTracker.frmsupersets_Tricep_Exercises = New supersets_Tricep_Exercises()
        End If
        formTracker.frmsupersets_Tricep_Exercises.Show()
    End Sub

    ''' <summary>
    ''' The routine overview follows the same create-once, then reuse pattern as the exercise
    ''' buttons.
    ''' </summary>
    Private Sub routineOverviewBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles routineOverviewBtn.Click
        If formTracker.frmroutine_overview Is Nothing Then
            formTracker.frmroutine_overview = New routine_overview
        End If
        formTracker.frmroutine_overview.Show()
    End Sub

    Private Sub fourday_supersets_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call loadRoutines()
    End Sub

    Public Sub loadRoutines()
        ' Index 0 holds a prompt entry, so choosing any real routine is always a change of
        ' selection and raises the event.
        cmbRoutines.Items.Add("--Change Routine--")
        cmbRoutines.Items.Add("Basic Routine")
        cmbRoutines.Items.Add("German Volume Training")
        ' Setting SelectedIndex here raises SelectedIndexChanged during Load, which runs
        ' gotoRoutine with Text "--Change Routine--". That text matches no branch, so no routine
        ' form opens at startup.
        cmbRoutines.SelectedIndex = 0
    End Sub

    Private Sub cmbRoutines_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRoutines.SelectedIndexChanged
        Call gotoRoutine()
    End Sub

    Public Sub gotoRoutine()
        ' Each branch compares the displayed Text with an exact string, so these literals must
        ' match the items added in loadRoutines. For example, picking index 2, "German Volume
        ' Training", skips every branch except the German Volume Training one.
        If cmbRoutines.Text = "Basic Routine" Then
            If formTracker.frmfourday_musclegain Is Nothing Then
                formTracker.frmfourday_musclegain = New fourday_musclegain
            Else
                ' Closing before replacing keeps at most one tracked muscle-gain form and gives
                ' the user a freshly built one on each selection.
                formTracker.frmfourday_musclegain.Close()
                formTracker.frmfourday_musclegain = New fourday_musclegain
            End If
            formTracker.frmfourday_musclegain.Show()
        End If

        ' "Drop Sets" and "Rest-Pause" are not among the items loadRoutines adds, so these
        ' branches are reached only if those names are put into the list.
        If cmbRoutines.Text = "Drop Sets" Then
            'nothing yet
        End If

        If cmbRoutines.Text = "German Volume Training" Then
            If formTracker.frmfourday_gmv Is Nothing Then
                formTracker.frmfourday_gmv = New fourday_gmv
            Else
                ' The German Volume Training form is replaced the same way as the Basic Routine
                ' form, so reselecting it reopens a fresh instance.
                formTracker.frmfourday_gmv.Close()
                formTracker.frmfourday_gmv = New fourday_gmv
            End If
            formTracker.frmfourday_gmv.Show()

        End If

        If cmbRoutines.Text = "Rest-Pause" Then
            'nothing yet
        End If
    End Sub
End Class
