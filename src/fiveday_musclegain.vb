''' <summary>
''' Basic Routine screen of the five-day muscle gain split. Both pages are panels of the same size
''' at (0,0); whichever is in front is the one visible. Page 1 was added to Controls first, so it
''' starts on top.
''' </summary>
Public Class fiveday_musclegain

    ''' <summary>
    ''' Unlike the muscle group buttons, this handler never reuses an existing wizard. It closes
    ''' whatever instance is held and shows a fresh one, so the start screen always opens in its
    ''' initial state.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        If frmWorkoutWizard Is Nothing Then
            frmWorkoutWizard = New WorkoutWizard
        Else
            ' Closing before the reference is replaced lets the old window go away, instead of
            ' leaving it open and unreachable once frmWorkoutWizard points at the new instance.
            frmWorkoutWizard.Close()
            frmWorkoutWizard = New WorkoutWizard
        End If

        frmWorkoutWizard.Show()
    End Sub

    ''' <summary>
    ''' Picture on page 1, which brings page 2 (Days 4 and 5) to the front.
    ''' </summary>
    Private Sub PictureBox25_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox25.Click
        panel_fiveday2_musclegain.BringToFront()
    End Sub

    ''' <summary>
    ''' Picture on page 2, which brings page 1 (Days 1 to 3) back to the front.
    ''' </summary>
    Private Sub PictureBox26_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox26.Click
        panel_fiveday_musclegain.BringToFront()
    End Sub

    ''' <summary>
    ''' Button51 opens the chest page. Like every muscle group button here, it creates the page only
    ''' while the reference is Nothing, so later taps show the same instance in whatever state it
    ''' was left.
    ''' </summary>
    Private Sub Button51_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button51.Click
        If frmchest_exercises Is Nothing Then
            frmchest_exercises = New chest_exercises
        End If
        frmchest_exercises.Show()
    End Sub

    Private Sub Button47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button47.Click
        If frmshoulder_exercises Is Nothing Then
            frmshoulder_exercises = New shoulder_exercises
        End If
        frmshoulder_exercises.Show()
    End Sub

    ''' <summary>
    ''' Button50 and Button66 both test and fill frmcalf_exercises, so whichever is tapped first
    ''' creates the calf page and the other reuses it.
    ''' </summary>
    Private Sub Button50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button50.Click
        If frmcalf_exercises Is Nothing Then
            frmcalf_exercises = New calf_exercises
        End If
        frmcalf_exercises.Show()
    End Sub

    Private Sub Button59_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button59.Click
        If frmquad_exercises Is Nothing Then
            frmquad_exercises = New quad_exercises
        End If
        frmquad_exercises.Show()
    End Sub

    Private Sub Button66_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button66.Click
        If frmcalf_exercises Is Nothing Then
            frmcalf_exercises = New calf_exercises
        End If
        frmcalf_exercises.Show()
    End Sub

    Private Sub Button67_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button67.Click
        If frmHamstring_Exercises Is Nothing Then
            frmHamstring_Exercises = New Hamstring_Exercises
        End If
        frmHamstring_Exercises.Show()
    End Sub

    ''' <summary>
    ''' Button58 and Button46 likewise share frmab_exercises, so the abs page is built once for both
    ''' days.
    ''' </summary>
    Private Sub Button58_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button58.Click
        If frmab_exercises Is Nothing Then
            frmab_exercises = New ab_exercises
        End If
        frmab_exercises.Show()
    End Sub

    Private Sub Button46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button46.Click
        If frmab_exercises Is Nothing Then
            frmab_exercises = New ab_exercises
        End If
        frmab_exercises.Show()
    End Sub

    Private Sub Button48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button48.Click
        If frmBack_exercises Is Nothing Then
            frmBack_exercises = New Back_exercises
        End If
        frmBack_exercises.Show()
    End Sub

    Private Sub Button63_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button63.Click
        If frmBicep_Exercises Is Nothing Then
            frmBicep_Exercises = New Bicep_Exercises
        End If
        frmBicep_Exercises.Show()
    End Sub

    Private Sub Button62_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button62.Click
        If frmTricep_Exercises Is Nothing Then
            frmTricep_Exercises = New Tricep_Exercises
        End If
        frmTricep_Exercises.Show()
    End Sub

    Private Sub Button49_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button49.Click
        If frmForearm_Exercises Is Nothing Then
            frmForearm_Exercises = New Forearm_Exercises
        End If
        frmForearm_Exercises.Show()
    End Sub

    Private Sub routineOverviewBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles routineOverviewBtn.Click
        If frmroutine_overview Is Nothing Then
            frmroutine_overview = New routine_overview
        End If
        frmroutine_overview.Show()
    End Sub

    Private Sub fiveday_musclegain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load fires once per form instance, on its first showing, so the routine list is filled
        ' once; calling loadRoutines again would add the three entries a second time.
        loadRoutines()
    End Sub

    Public Sub loadRoutines()
        ' Index 0 is a prompt, not a routine. gotoRoutine matches no branch for it, so nothing
        ' opens while the form loads.
        cmbRoutines.Items.Add("--Change Routine--")
        cmbRoutines.Items.Add("German Volume Training")
        cmbRoutines.Items.Add("Supersets")
        cmbRoutines.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' This runs for the SelectedIndex = 0 set in loadRoutines as well as for user picks. Picking
    ''' the entry that is already selected raises no event, so gotoRoutine is not rerun.
    ''' </summary>
    Private Sub cmbRoutines_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRoutines.SelectedIndexChanged
        gotoRoutine()
    End Sub

    ''' <summary>
    ''' Matches on the displayed text, so the branch strings must stay identical to the items added
    ''' in loadRoutines. For example, selecting "Supersets" (index 2) makes Text "Supersets", fails
    ''' the first test and opens only the supersets routine.
    ''' </summary>
    Public Sub gotoRoutine()
        If cmbRoutines.Text = "German Volume Training" Then
            ' Each choice of a routine closes any held instance and builds a new one, so the
            ' routine screen always starts fresh, unlike the muscle group pages, which are reused.
            If frmfiveday_gmv Is Nothing Then
                frmfiveday_gmv = New fiveday_gmv
            Else
                frmfiveday_gmv.Close()
                frmfiveday_gmv = New fiveday_gmv
            End If
            frmfiveday_gmv.Show()
        End If

        If cmbRoutines.Text = "Supersets" Then
            If frmfiveday_supersets Is Nothing Then
                frmfiveday_supersets = New fiveday_supersets
            Else
                frmfiveday_supersets.Close()
                frmfiveday_supersets = New fiveday_supersets
            End If
            frmfiveday_supersets.Show()
        End If
    End Sub

End Class
