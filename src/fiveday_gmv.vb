Imports System.Data.Sql
Imports System.Data.SqlClient.SqlConnection
Imports System.Data.SqlServerCe

''' <summary>
''' Both pages are panels of the same size at (0,0); whichever is in front is the one visible. Page
''' 1 was added to Controls first, so it starts on top.
''' </summary>
Public Class fiveday_gmv

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        ' A closed form cannot be shown again, so any existing Home form is closed and replaced
        ' with a new one.
        If frmWorkoutWizard Is Nothing Then
            'If not instantiated, create a new instance

            frmWorkoutWizard = New WorkoutWizard
        Else
            'If already instantiated, close before
            frmWorkoutWizard.Close()
            frmWorkoutWizard = New WorkoutWizard
        End If

        'Show the form
        frmWorkoutWizard.Show()
    End Sub


    ''' <summary>
    ''' Arrow on page 1, which brings page 2 (Days 4 and 5) to the front.
    ''' </summary>
    Private Sub PictureBox25_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox25.Click
        panel_fiveday2_musclegain.BringToFront()
    End Sub


    ''' <summary>
    ''' Arrow on page 2, which brings page 1 (Days 1 to 3) back to the front.
    ''' </summary>
    Private Sub PictureBox26_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox26.Click
        panel_fiveday_musclegain.BringToFront()
    End Sub


    Private Sub Button51_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button51.Click

        ' The instance is kept in a field, so repeated taps show the same form rather than opening
        ' new copies.
        If frmgmv_chest_exercises Is Nothing Then
            'If not instantiated, create a new instance

            frmgmv_chest_exercises = New gmv_chest_exercises
        End If

        'Show the form
        frmgmv_chest_exercises.Show()

    End Sub

    Private Sub Button47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button47.Click

        If frmgmv_Shoulder_exercises Is Nothing Then
            'If not instantiated, create a new instance
            frmgmv_Shoulder_exercises = New gmv_Shoulder_exercises
        End If

        'Show the form
        frmgmv_Shoulder_exercises.Show()

    End Sub

    Private Sub Button50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button50.Click

        If frmgmv_calf_exercises Is Nothing Then
            'If not instantiated, create a new instance
            frmgmv_calf_exercises = New gmv_calf_exercises
        End If

        'Show the form
        frmgmv_calf_exercises.Show()

    End Sub

    Private Sub Button59_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button59.Click

        If frmgmv_quad_exercises Is Nothing Then
            'If not instantiated, create a new instance
            frmgmv_quad_exercises = New gmv_quad_exercises
        End If

        'Show the form
        frmgmv_quad_exercises.Show()

    End Sub

    ''' <summary>
    ''' Calves on page 2 uses the same form field as Calves on page 1, so both buttons open one
    ''' shared instance.
    ''' </summary>
    Private Sub Button66_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button66.Click

        If frmgmv_calf_exercises Is Nothing Then
            'If not instantiated, create a new instance
            frmgmv_calf_exercises = New gmv_calf_exercises
        End If

        'Show the form
        frmgmv_calf_exercises.Show()

    End Sub

    Private Sub Button67_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button67.Click

        If frmgmv_Hamstring_Exercises Is Nothing Then
            'If not instantiated, create a new instance
            frmgmv_Hamstring_Exercises = New gmv_Hamstring_Exercises
        End If

        'Show the form
        frmgmv_Hamstring_Exercises.Show()

    End Sub

    Private Sub Button58_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button58.Click

        If frmgmv_ab_exercises Is Nothing Then
            'If not instantiated, create a new instance
            frmgmv_ab_exercises = New gmv_ab_exercises
        End If

        'Show the form
        frmgmv_ab_exercises.Show()

    End Sub

    ''' <summary>
    ''' Abs on Day 3 shares its form instance with Abs on Day 1.
    ''' </summary>
    Private Sub Button46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button46.Click

        If frmgmv_ab_exercises Is Nothing Then
            'If not instantiated, create a new instance
            frmgmv_ab_exercises = New gmv_ab_exercises
        End If

        'Show the form
        frmgmv_ab_exercises.Show()

    End Sub

    Private Sub Button48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button48.Click

        If frmgmv_Back_exercises Is Nothing Then
            'If not instantiated, create a new instance
            frmgmv_Back_exercises = New gmv_Back_exercises
        End If

        'Show the form
        frmgmv_Back_exercises.Show()

    End Sub

    Private Sub Button63_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button63.Click

        If frmgmv_Bicep_Exercises Is Nothing Then
            'If not instantiated, create a new instance
            frmgmv_Bicep_Exercises = New gmv_Bicep_Exercises
        End If

        'Show the form
        frmgmv_Bicep_Exercises.Show()

    End Sub

    Private Sub Button62_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button62.Click

        If frmgmv_Tricep_Exercises Is Nothing Then
            'If not instantiated, create a new instance
            frmgmv_Tricep_Exercises = New gmv_Tricep_Exercises
        End If

        'Show the form
        frmgmv_Tricep_Exercises.Show()

    End Sub

    Private Sub Button49_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button49.Click

        If frmgmv_Forearm_Exercises Is Nothing Then
            'If not instantiated, create a new instance
            frmgmv_Forearm_Exercises = New gmv_Forearm_Exercises
        End If

        'Show the form
        frmgmv_Forearm_Exercises.Show()

    End Sub

    Private Sub routineOverviewBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles routineOverviewBtn.Click

        If frmRoutine_overview Is Nothing Then
            'If not instantiated, create a new instance
            frmRoutine_overview = New routine_overview
        End If

        'Show the form
        frmRoutine_overview.Show()

    End Sub

    Private Sub fiveday_gmv_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        loadRoutines()

    End Sub

    ''' <summary>
    ''' Each call appends the three items again, so this should run once per form instance.
    ''' </summary>
    Public Sub loadRoutines()

        ' Index 0 is a prompt, not a routine. gotoRoutine matches no branch for it, so nothing
        ' opens.
        cmbRoutines.Items.Add("--Change Routine--")
        cmbRoutines.Items.Add("Basic Routine")
        cmbRoutines.Items.Add("Supersets")
        ' Moving from -1 to 0 raises SelectedIndexChanged while the form is still loading. That is
        ' harmless only because the prompt opens nothing.
        cmbRoutines.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' This fires only when the index changes, so picking the item already shown opens nothing.
    ''' </summary>
    Private Sub cmbRoutines_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRoutines.SelectedIndexChanged
        gotoRoutine()
    End Sub

    Public Sub gotoRoutine()

        ' Branches compare the display text, so these strings must match those added in
        ' loadRoutines exactly.
        If cmbRoutines.Text = "Basic Routine" Then
            ' The old routine form is closed and rebuilt so that a fresh, showable instance opens
            ' each time.
            If frmfiveday_musclegain Is Nothing Then
                'If not instantiated, create a new instance
                frmfiveday_musclegain = New fiveday_musclegain
            Else
                'If already instantiated, close before loading
                frmfiveday_musclegain.Close()
                frmfiveday_musclegain = New fiveday_musclegain
            End If

            'Show the form
            frmfiveday_musclegain.Show()
        End If

        If cmbRoutines.Text = "Drop Sets" Then


        End If

        If cmbRoutines.Text = "Rest-Pause" Then


        End If

        If cmbRoutines.Text = "Supersets" Then
            If frmFiveday_supersets Is Nothing Then
                'If not instantiated, create a new instance
                frmFiveday_supersets = New fiveday_supersets
            Else
                'If already instantiated, close before loading
                frmFiveday_supersets.Close()
                frmFiveday_supersets = New fiveday_supersets
            End If

            'Show the form
            frmFiveday_supersets.Show()
        End If

    End Sub
End Class
