''' <summary>
''' Chest exercise list, page 2. Each exercise button opens its demonstration and the worksheet icon
''' in the same row opens its journal sheet. PictureBox6 returns to page 1. Screens are kept in
''' formTracker, so each is created once and shown again on later taps.
''' </summary>
Public Class chest_exercises_all_p2
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If formTracker.frmWorkoutWizard Is Nothing Then 'if form does not exist
            formTracker.frmWorkoutWizard = New WorkoutWizard 'create it
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If

        formTracker.frmWorkoutWizard.Show()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If formTracker.frmChest_Dips Is Nothing Then 'if form does not exist
            formTracker.frmChest_Dips = New Chest_Dips 'create it
        End If

        formTracker.frmChest_Dips.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If formTracker.frmDumbbell_Bench_Press Is Nothing Then 'if form does not exist
            formTracker.frmDumbbell_Bench_Press = New Dumbbell_Bench_Press 'create it
        End If

        formTracker.frmDumbbell_Bench_Press.Show()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If formTracker.frmIncline_Dumbbell_Bench_Press Is Nothing Then 'if form does not exist
            formTracker.frmIncline_Dumbbell_Bench_Press = New Incline_Dumbbell_Bench_Press 'create it
        End If

        formTracker.frmIncline_Dumbbell_Bench_Press.Show()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If formTracker.frmSmith_Bench_Press Is Nothing Then 'if form does not exist
            formTracker.frmSmith_Bench_Press = New Smith_Bench_Press 'create it
        End If

        formTracker.frmSmith_Bench_Press.Show()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If formTracker.frmSmith_Incline_Bench_Press Is Nothing Then 'if form does not exist
            formTracker.frmSmith_Incline_Bench_Press = New Smith_Incline_Bench_Press 'create it
        End If

        formTracker.frmSmith_Incline_Bench_Press.Show()
    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        If formTracker.frmChest_Dips_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmChest_Dips_Sheet = New Chest_Dips_Sheet 'create it
        End If

        formTracker.frmChest_Dips_Sheet.Show()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        If formTracker.frmDumbbell_Bench_Press_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmDumbbell_Bench_Press_Sheet = New Dumbbell_Bench_Press_Sheet 'create it
        End If

        formTracker.frmDumbbell_Bench_Press_Sheet.Show()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        If formTracker.frmIncline_Dumbbell_Bench_Press_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmIncline_Dumbbell_Bench_Press_Sheet = New Incline_Dumbbell_Bench_Press_Sheet 'create it
        End If

        formTracker.frmIncline_Dumbbell_Bench_Press_Sheet.Show()
    End Sub

    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        If formTracker.frmSmith_Bench_Press_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmSmith_Bench_Press_Sheet = New Smith_Bench_Press_Sheet 'create it
        End If

        formTracker.frmSmith_Bench_Press_Sheet.Show()
    End Sub

    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        If formTracker.frmSmith_Incline_Bench_Press_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmSmith_Incline_Bench_Press_Sheet = New Smith_Incline_Bench_Press_Sheet 'create it
        End If

        formTracker.frmSmith_Incline_Bench_Press_Sheet.Show()
    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        If formTracker.frmchest_exercises_all Is Nothing Then 'if form does not exist
            formTracker.frmchest_exercises_all = New chest_exercises_all 'create it
        End If

        formTracker.frmchest_exercises_all.Show()
    End Sub

End Class
