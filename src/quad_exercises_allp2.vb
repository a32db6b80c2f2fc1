''' <summary>
''' Quadriceps exercise list, page 2. Each exercise button opens its demonstration and the worksheet
''' icon in the same row opens its journal sheet. PictureBox6 returns to page 1. Screens are kept in
''' formTracker, so each is created once and shown again on later taps.
''' </summary>
Public Class quad_exercises_allp2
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
        If formTracker.frmDumbbell_Squats Is Nothing Then 'if form does not exist
            formTracker.frmDumbbell_Squats = New Dumbbell_Squats 'create it
        End If

        formTracker.frmDumbbell_Squats.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If formTracker.frmFront_Squats Is Nothing Then 'if form does not exist
            formTracker.frmFront_Squats = New Front_Squats 'create it
        End If

        formTracker.frmFront_Squats.Show()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If formTracker.frmHack_Squats Is Nothing Then 'if form does not exist
            formTracker.frmHack_Squats = New Hack_Squats 'create it
        End If

        formTracker.frmHack_Squats.Show()
    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        If formTracker.frmDumbbell_Squats_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmDumbbell_Squats_Sheet = New Dumbbell_Squats_Sheet 'create it
        End If

        formTracker.frmDumbbell_Squats_Sheet.Show()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        If formTracker.frmFront_Squats_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmFront_Squats_Sheet = New Front_Squats_Sheet 'create it
        End If

        formTracker.frmFront_Squats_Sheet.Show()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        If formTracker.frmHack_Squats_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmHack_Squats_Sheet = New Hack_Squats_Sheet 'create it
        End If

        formTracker.frmHack_Squats_Sheet.Show()
    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        If formTracker.frmquad_exercises_all Is Nothing Then 'if form does not exist
            formTracker.frmquad_exercises_all = New quad_exercises_all 'create it
        End If

        formTracker.frmquad_exercises_all.Show()
    End Sub

End Class
