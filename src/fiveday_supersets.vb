' Five-day superset screen that mostly opens other forms in response to clicks. Two picture boxes
' swap which of two panels sits on top. Exercise buttons create a shared form for a muscle group
' only if none exists, then show it, so later clicks reuse that instance. The wizard menu item and
' the routine choices close any existing instance and show a fresh one. On Load the routine combo
' box is filled, and each change of its selection calls gotoRoutine, which opens the form whose
' routine name matches the selected text.
Partial Public Class fiveday_supersets

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region
    ''' <summary>
    ''' Unlike the exercise buttons, this always ends with a newly built wizard: an existing one is
    ''' closed first, so any state it held is discarded rather than shown again.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If frmWorkoutWizard Is Nothing = True Then
            frmWorkoutWizard = New WorkoutWizard
        Else
            frmWorkoutWizard.Close()
            frmWorkoutWizard = New WorkoutWizard
        End If
        frmWorkoutWizard.Show()
    End Sub

    ''' <summary>
    ''' The two picture boxes toggle between the panels by z-order only; both panels stay loaded,
    ''' and the one brought to front is the one the user sees.
    ''' </summary>
    Private Sub PictureBox25_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox25.Click
        Me.panel_fiveday2_musclegain.BringToFront()
    End Sub

    Private Sub PictureBox26_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox26.Click
        Me.panel_fiveday_musclegain.BringToFront()
    End Sub

    ''' <summary>
    ''' Lazy creation: the form is built on the first click and the same instance is shown on every
    ''' later click.
    ''' </summary>
    Private Sub Button51_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button51.Click
        If frmsupersets_chest_exercises Is Nothing Then
            frmsupersets_chest_exercises = New supersets_chest_exercises()
        End If
        frmsupersets_chest_exercises.Show()
    End Sub
    Private Sub Button47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button47.Click
        If frmsupersets_shoulder_exercises Is Nothing Then
            frmsupersets_shoulder_exercises = New supersets_shoulder_exercises()
        End If
        frmsupersets_shoulder_exercises.Show()
    End Sub
    ''' <summary>
    ''' Button50 and Button66 both open the calf form through the same shared variable, so whichever
    ''' is clicked first creates it and the other reuses it.
    ''' </summary>
    Private Sub Button50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button50.Click
        If frmsupersets_calf_exercises Is Nothing Then
            frmsupersets_calf_exercises = New supersets_calf_exercises()
        End If
        frmsupersets_calf_exercises.Show()
    End Sub

    Private Sub Button59_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button59.Click
        If frmsupersets_quad_exercises Is Nothing Then
            frmsupersets_quad_exercises = New supersets_quad_exercises()
        End If
        frmsupersets_quad_exercises.Show()
    End Sub

    Private Sub Button66_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button66.Click
        If frmsupersets_calf_exercises Is Nothing Then
            frmsupersets_calf_exercises = New supersets_calf_exercises()
        End If
        frmsupersets_calf_exercises.Show()
    End Sub

    Private Sub Button67_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button67.Click
        If frmsupersets_Hamstring_Exercises Is Nothing Then
            frmsupersets_Hamstring_Exercises = New supersets_Hamstring_Exercises()
        End If
        frmsupersets_Hamstring_Exercises.Show()
    End Sub

    ''' <summary>
    ''' Button58 and Button46 likewise share one ab exercises form instance.
    ''' </summary>
    Private Sub Button58_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button58.Click
        If frmsupersets_ab_exercises Is Nothing Then
            frmsupersets_ab_exercises = New supersets_ab_exercises()
        End If
        frmsupersets_ab_exercises.Show()
    End Sub

    Private Sub Button46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button46.Click
        If frmsupersets_ab_exercises Is Nothing Then
            frmsupersets_ab_exercises = New supersets_ab_exercises()
        End If
        frmsupersets_ab_exercises.Show()
    End Sub

    Private Sub Button48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button48.Click
        If frmsupersets_Back_exercises Is Nothing Then
            frmsupersets_Back_exercises = New supersets_Back_exercises()
        End If
        frmsupersets_Back_exercises.Show()
    End Sub

    Private Sub Button63_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button63.Click
        If frmsupersets_Bicep_Exercises Is Nothing Then
            frmsupersets_Bicep_Exercises = New supersets_Bicep_Exercises()
        End If
        frmsupersets_Bicep_Exercises.Show()
    End Sub

    Private Sub Button62_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button62.Click
        If frmsupersets_Tricep_Exercises Is Nothing Then
            frmsupersets_Tricep_Exercises = New supersets_Tricep_Exercises()
        End If
        frmsupersets_Tricep_Exercises.Show()
    End Sub

    Private Sub Button49_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button49.Click
        If frmsupersets_Forearm_Exercises Is Nothing Then
            frmsupersets_Forearm_Exercises = New supersets_Forearm_Exercises()
        End If
        frmsupersets_Forearm_Exercises.Show()
    End Sub

    Private Sub routineOverviewBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles routineOverviewBtn.Click
        If frmroutine_overview Is Nothing Then
            frmroutine_overview = New routine_overview()
        End If
        frmroutine_overview.Show()
    End Sub

    Private Sub fiveday_supersets_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadRoutines()
    End Sub
    ''' <summary>
    ''' Items are appended without clearing, so a second call would list each routine twice. Setting
    ''' SelectedIndex to 0 raises SelectedIndexChanged, which runs gotoRoutine with the placeholder
    ''' text; that text matches no branch, so nothing opens on load.
    ''' </summary>
    Public Sub loadRoutines()
        cmbRoutines.Items.Add("--Change Routine--")
        cmbRoutines.Items.Add("Basic Routine")
        cmbRoutines.Items.Add("German Volume Training")

        cmbRoutines.SelectedIndex = 0
    End Sub

    Private Sub cmbRoutines_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRoutines.SelectedIndexChanged
        gotoRoutine()
    End Sub
    ''' <summary>
    ''' Routing is by exact text match against the item strings added in loadRoutines, so renaming
    ''' an item there without changing the matching literal here means that choice opens nothing.
    ''' For example, picking "German Volume Training" closes any existing fiveday_gmv and shows a
    ''' new one. Picking the item that is already selected does not raise SelectedIndexChanged, so
    ''' it does not reopen the form.
    ''' </summary>
    Public Sub gotoRoutine()
        If cmbRoutines.Text = "Basic Routine" Then
            If frmfiveday_musclegain Is Nothing Then
                frmfiveday_musclegain = New fiveday_musclegain
            Else
                frmfiveday_musclegain.Close()
                frmfiveday_musclegain = New fiveday_musclegain
            End If
            frmfiveday_musclegain.Show()
        End If

        If cmbRoutines.Text = "Drop Sets" Then

        End If
        ' Each If is checked independently, but only one can match, since Text holds a single
        ' value.
        If cmbRoutines.Text = "German Volume Training" Then
            If frmfiveday_gmv Is Nothing Then
                frmfiveday_gmv = New fiveday_gmv
            Else
                frmfiveday_gmv.Close()
                frmfiveday_gmv = New fiveday_gmv
            End If
            frmfiveday_gmv.Show()
        End If
        If cmbRoutines.Text = "Rest-Pause" Then

        End If
    End Sub
End Class
