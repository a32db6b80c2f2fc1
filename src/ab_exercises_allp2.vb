''' <summary>
''' Abdominal exercise list, page 2. Each exercise button opens its demonstration and the worksheet
''' icon in the same row opens its journal sheet. PictureBox6 returns to page 1. Screens are kept in
''' formTracker, so each is created once and shown again on later taps.
''' </summary>
Public Class ab_exercises_allp2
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
        If formTracker.frmBent_Knee_Leg_Raises Is Nothing Then 'if form does not exist
            formTracker.frmBent_Knee_Leg_Raises = New Bent_Knee_Leg_Raises 'create it
        End If

        formTracker.frmBent_Knee_Leg_Raises.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If formTracker.frmReverse_Crunches Is Nothing Then 'if form does not exist
            formTracker.frmReverse_Crunches = New Reverse_Crunches 'create it
        End If

        formTracker.frmReverse_Crunches.Show()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If formTracker.frmSide_Leg_Raises Is Nothing Then 'if form does not exist
            formTracker.frmSide_Leg_Raises = New Side_Leg_Raises 'create it
        End If

        formTracker.frmSide_Leg_Raises.Show()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If formTracker.frmBent_Knee_Side_Leg_Raises Is Nothing Then 'if form does not exist
            formTracker.frmBent_Knee_Side_Leg_Raises = New Bent_Knee_Side_Leg_Raises 'create it
        End If

        formTracker.frmBent_Knee_Side_Leg_Raises.Show()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If formTracker.frmTwisting_Floor_Crunches Is Nothing Then 'if form does not exist
            formTracker.frmTwisting_Floor_Crunches = New Twisting_Floor_Crunches 'create it
        End If

        formTracker.frmTwisting_Floor_Crunches.Show()
    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        If formTracker.frmBent_Knee_Leg_Raises_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmBent_Knee_Leg_Raises_Sheet = New Bent_Knee_Leg_Raises_Sheet 'create it
        End If

        formTracker.frmBent_Knee_Leg_Raises_Sheet.Show()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        If formTracker.frmReverse_Crunches_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmReverse_Crunches_Sheet = New Reverse_Crunches_Sheet 'create it
        End If

        formTracker.frmReverse_Crunches_Sheet.Show()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        If formTracker.frmSide_Leg_Raises_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmSide_Leg_Raises_Sheet = New Side_Leg_Raises_Sheet 'create it
        End If

        formTracker.frmSide_Leg_Raises_Sheet.Show()
    End Sub

    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        If formTracker.frmBent_Knee_Side_Leg_Raises_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmBent_Knee_Side_Leg_Raises_Sheet = New Bent_Knee_Side_Leg_Raises_Sheet 'create it
        End If

        formTracker.frmBent_Knee_Side_Leg_Raises_Sheet.Show()
    End Sub

    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        If formTracker.frmTwisting_Floor_Crunches_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmTwisting_Floor_Crunches_Sheet = New Twisting_Floor_Crunches_Sheet 'create it
        End If

        formTracker.frmTwisting_Floor_Crunches_Sheet.Show()
    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        If formTracker.frmab_exercises_all Is Nothing Then 'if form does not exist
            formTracker.frmab_exercises_all = New ab_exercises_all 'create it
        End If

        formTracker.frmab_exercises_all.Show()
    End Sub

End Class
