''' <summary>
''' Hamstring exercise list. Each exercise button opens its demonstration and the worksheet icon in
''' the same row opens its journal sheet. Screens are kept in formTracker, so each is created once
''' and shown again on later taps.
''' </summary>
Public Class Hamstring_Exercises_All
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
        If formTracker.frmLeg_Curls Is Nothing Then 'if form does not exist
            formTracker.frmLeg_Curls = New Leg_Curls 'create it
        End If

        formTracker.frmLeg_Curls.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If formTracker.frmStiff_Legged_Deadlifts Is Nothing Then 'if form does not exist
            formTracker.frmStiff_Legged_Deadlifts = New Stiff_Legged_Deadlifts 'create it
        End If

        formTracker.frmStiff_Legged_Deadlifts.Show()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If formTracker.frmStanding_Leg_Curls Is Nothing Then 'if form does not exist
            formTracker.frmStanding_Leg_Curls = New Standing_Leg_Curls 'create it
        End If

        formTracker.frmStanding_Leg_Curls.Show()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If formTracker.frmDumbbell_Leg_Curls Is Nothing Then 'if form does not exist
            formTracker.frmDumbbell_Leg_Curls = New Dumbbell_Leg_Curls 'create it
        End If

        formTracker.frmDumbbell_Leg_Curls.Show()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If formTracker.frmDumbbell_Stiff_Legged_Deadlifts Is Nothing Then 'if form does not exist
            formTracker.frmDumbbell_Stiff_Legged_Deadlifts = New Dumbbell_Stiff_Legged_Deadlifts 'create it
        End If

        formTracker.frmDumbbell_Stiff_Legged_Deadlifts.Show()
    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        If formTracker.frmLeg_Curls_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmLeg_Curls_Sheet = New Leg_Curls_Sheet 'create it
        End If

        formTracker.frmLeg_Curls_Sheet.Show()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        If formTracker.frmStiff_Legged_Deadlifts_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmStiff_Legged_Deadlifts_Sheet = New Stiff_Legged_Deadlifts_Sheet 'create it
        End If

        formTracker.frmStiff_Legged_Deadlifts_Sheet.Show()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        If formTracker.frmStanding_Leg_Curls_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmStanding_Leg_Curls_Sheet = New Standing_Leg_Curls_Sheet 'create it
        End If

        formTracker.frmStanding_Leg_Curls_Sheet.Show()
    End Sub

    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        If formTracker.frmDumbbell_Leg_Curls_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmDumbbell_Leg_Curls_Sheet = New Dumbbell_Leg_Curls_Sheet 'create it
        End If

        formTracker.frmDumbbell_Leg_Curls_Sheet.Show()
    End Sub

    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        If formTracker.frmDumbbell_Stiff_Legged_Deadlifts_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmDumbbell_Stiff_Legged_Deadlifts_Sheet = New Dumbbell_Stiff_Legged_Deadlifts_Sheet 'create it
        End If

        formTracker.frmDumbbell_Stiff_Legged_Deadlifts_Sheet.Show()
    End Sub

End Class
