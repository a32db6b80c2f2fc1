''' <summary>
''' A window listing bicep superset exercises, where each click handler opens another window. Every
''' handler keeps its target window in a shared formTracker field. It creates that form only when
''' the field is Nothing, then calls Show, so later clicks reuse the stored object. The menu handler
''' instead closes any existing wizard and always stores and shows a fresh one.
''' </summary>
Public Class supersets_Bicep_Exercises

    ''' <summary>
    ''' Calls the base Form constructor first, then InitializeComponent, which creates the controls
    ''' that the Handles clauses below refer to.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Unlike the other handlers, this one never reuses the old wizard, so each click starts from a
    ''' newly constructed WorkoutWizard.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        'CHECK FOR DUPLICATE (MULTIPLE INSTANCES) OF WORKOUT WIZARD OBJ AND WINDOW CLOSING
        If formTracker.frmWorkoutWizard Is Nothing Then
            'frmWW not open, so open it.
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else
            'frmWW has been opened before.  Close it first
            formTracker.frmWorkoutWizard.Close()
            'Then, re-open.
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If
        ' Both branches leave the field set, so Show always has an instance to act on.
        formTracker.frmWorkoutWizard.Show()
    End Sub

    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button138.Click
        ' On the first click the field is Nothing and gets a new form; on the second click only
        ' Show runs on that same object.
        If formTracker.frmStanding_Barbell_Curls Is Nothing Then
            formTracker.frmStanding_Barbell_Curls = New Standing_Barbell_Curls
        End If
        formTracker.frmStanding_Barbell_Curls.Show()
    End Sub

    Private Sub Button140_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button140.Click
        If formTracker.frmSeated_Dumbbell_Curls Is Nothing Then
            formTracker.frmSeated_Dumbbell_Curls = New Seated_Dumbbell_Curls
        End If
        formTracker.frmSeated_Dumbbell_Curls.Show()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' The sheet forms have fields separate from the exercise forms, so an exercise window and
        ' its sheet can both be open.
        If formTracker.frmStanding_Barbell_Curls_Sheet Is Nothing Then
            formTracker.frmStanding_Barbell_Curls_Sheet = New Standing_Barbell_Curls_Sheet
        End If
        formTracker.frmStanding_Barbell_Curls_Sheet.Show()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        If formTracker.frmSeated_Dumbbell_Curls_Sheet Is Nothing Then
            formTracker.frmSeated_Dumbbell_Curls_Sheet = New Seated_Dumbbell_Curls_Sheet
        End If
        formTracker.frmSeated_Dumbbell_Curls_Sheet.Show()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If formTracker.frmbicep_exercises_all Is Nothing Then
            formTracker.frmbicep_exercises_all = New bicep_exercises_all
        End If
        formTracker.frmbicep_exercises_all.Show()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The help window follows the same create-once-then-show pattern.
        If formTracker.frmhelp_supersets Is Nothing Then
            formTracker.frmhelp_supersets = New help_supersets
        End If
        formTracker.frmhelp_supersets.Show()
    End Sub
End Class
