' A navigation menu for shoulder exercises in which each click handler opens another form. The
' opened forms are held in fields of formTracker, one per target form. Six handlers create their
' form only when its field is Nothing and otherwise show the instance already stored there. The
' wizard handler instead closes any existing wizard and stores a new one. No data passes between
' the forms here.
Imports System.Data.SqlServerCe
Imports System.Windows.Forms

Public Class gmv_Shoulder_exercises

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If (formTracker.frmWorkoutWizard Is Nothing) Then
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else
            ' The old wizard is closed before being replaced, so each click starts a fresh wizard
            ' rather than returning to one left part-way through.
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub

    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button138.Click
        ' The form is created on the first click only, and later clicks show that same stored
        ' instance, so whatever state it holds carries over between visits.
        If (formTracker.frmbarbellPress Is Nothing) Then
            formTracker.frmbarbellPress = New barbellPress
        End If

        formTracker.frmbarbellPress.Show()
    End Sub

    Private Sub Button142_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button142.Click
        If (formTracker.frmside_lat_raises Is Nothing) Then
            formTracker.frmside_lat_raises = New side_lat_raises
        End If

        formTracker.frmside_lat_raises.Show()

    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' The picture boxes follow the same create-once pattern as the buttons and open the
        ' matching sheet forms.
        If (formTracker.frmBarbell_Press_Sheet Is Nothing) Then
            formTracker.frmBarbell_Press_Sheet = New Barbell_Press_Sheet
        End If
        formTracker.frmBarbell_Press_Sheet.Show()
    End Sub

    Private Sub PictureBox4_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        If (formTracker.frmSide_Dumbbell_Raises_Sheet Is Nothing) Then
            formTracker.frmSide_Dumbbell_Raises_Sheet = New Side_Dumbbell_Raises_Sheet
        End If
        formTracker.frmSide_Dumbbell_Raises_Sheet.Show()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If (formTracker.frmshoulder_exercises_all Is Nothing) Then
            formTracker.frmshoulder_exercises_all = New shoulder_exercises_all
        End If

        formTracker.frmshoulder_exercises_all.Show()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The help form is also kept as a single stored instance, created on first use.
        If (formTracker.frmhelp_gmv Is Nothing) Then
            formTracker.frmhelp_gmv = New help_gmv
        End If
        formTracker.frmhelp_gmv.Show()
    End Sub
End Class
