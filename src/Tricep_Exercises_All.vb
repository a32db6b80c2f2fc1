''' <summary>
''' Tricep exercise list. Each exercise button opens its demonstration and the worksheet icon in the
''' same row opens its journal sheet. Screens are kept in formTracker, so each is created once and
''' shown again on later taps.
''' </summary>
Public Class Tricep_Exercises_All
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
        'Barbell Extensions
        If formTracker.frmBarbell_Extensions Is Nothing Then 'if form does not exist
            formTracker.frmBarbell_Extensions = New Barbell_Extensions 'create it
        End If

        formTracker.frmBarbell_Extensions.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'Cable Pull Downs
        If formTracker.frmCable_Pull_Downs Is Nothing Then 'if form does not exist
            formTracker.frmCable_Pull_Downs = New Cable_Pull_Downs 'create it
        End If

        formTracker.frmCable_Pull_Downs.Show()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        'Dumbbell Extensions
        If formTracker.frmDumbbell_Extensions Is Nothing Then 'if form does not exist
            formTracker.frmDumbbell_Extensions = New Dumbbell_Extensions 'create it
        End If

        formTracker.frmDumbbell_Extensions.Show()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        'Tricep Bench Dips
        If formTracker.frmTricep_bench_dips Is Nothing Then 'if form does not exist
            formTracker.frmTricep_bench_dips = New Tricep_bench_dips 'create it
        End If

        formTracker.frmTricep_bench_dips.Show()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        'Rope Pull Downs
        If formTracker.frmRope_Pulldowns Is Nothing Then 'if form does not exist
            formTracker.frmRope_Pulldowns = New Rope_Pulldowns 'create it
        End If

        formTracker.frmRope_Pulldowns.Show()
    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        'Barbell Extensions - worksheet
        If formTracker.frmBarbell_Extensions_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmBarbell_Extensions_Sheet = New Barbell_Extensions_Sheet 'create it
        End If

        formTracker.frmBarbell_Extensions_Sheet.Show()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        'Cable Pull Downs - worksheet
        If formTracker.frmReverse_Grip_Pull_Downs_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmReverse_Grip_Pull_Downs_Sheet = New Reverse_Grip_Pull_Downs_Sheet 'create it
        End If

        formTracker.frmReverse_Grip_Pull_Downs_Sheet.Show()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        'Dumbbell Extensions - worksheet
        If formTracker.frmDumbbell_Extensions_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmDumbbell_Extensions_Sheet = New Dumbbell_Extensions_Sheet 'create it
        End If

        formTracker.frmDumbbell_Extensions_Sheet.Show()
    End Sub

    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        'Tricep Bench Dips - worksheet
        If formTracker.frmTricep_bench_dips_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmTricep_bench_dips_Sheet = New Tricep_bench_dips_Sheet 'create it
        End If

        formTracker.frmTricep_bench_dips_Sheet.Show()
    End Sub

    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        'Rope Pull Downs - worksheet
        If formTracker.frmRope_Pulldowns_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmRope_Pulldowns_Sheet = New Rope_Pulldowns_Sheet 'create it
        End If

        formTracker.frmRope_Pulldowns_Sheet.Show()
    End Sub

End Class
