''' <summary>
''' Abdominal exercise list, page 1. Each exercise button opens its demonstration and the worksheet
''' icon in the same row opens its journal sheet. PictureBox6 opens page 2. Screens are kept in
''' formTracker, so each is created once and shown again on later taps.
''' </summary>
Public Class ab_exercises_all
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
        If formTracker.frmFloor_Crunches Is Nothing Then 'if form does not exist
            formTracker.frmFloor_Crunches = New Floor_Crunches 'create it
        End If

        formTracker.frmFloor_Crunches.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If formTracker.frmLeg_Raises Is Nothing Then 'if form does not exist
            formTracker.frmLeg_Raises = New Leg_Raises 'create it
        End If

        formTracker.frmLeg_Raises.Show()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If formTracker.frmRope_Crunches Is Nothing Then 'if form does not exist
            formTracker.frmRope_Crunches = New Rope_Crunches 'create it
        End If

        formTracker.frmRope_Crunches.Show()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If formTracker.frmVertical_Leg_Raises Is Nothing Then 'if form does not exist
            formTracker.frmVertical_Leg_Raises = New Vertical_Leg_Raises 'create it
        End If

        formTracker.frmVertical_Leg_Raises.Show()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If formTracker.frmSeated_Leg_Tucks Is Nothing Then 'if form does not exist
            formTracker.frmSeated_Leg_Tucks = New Seated_Leg_Tucks 'create it
        End If

        formTracker.frmSeated_Leg_Tucks.Show()
    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        If formTracker.frmFloor_Crunches_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmFloor_Crunches_Sheet = New Floor_Crunches_Sheet 'create it
        End If

        formTracker.frmFloor_Crunches_Sheet.Show()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        If formTracker.frmLying_Leg_Raises_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmLying_Leg_Raises_Sheet = New Lying_Leg_Raises_Sheet 'create it
        End If

        formTracker.frmLying_Leg_Raises_Sheet.Show()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        If formTracker.frmRope_Crunches_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmRope_Crunches_Sheet = New Rope_Crunches_Sheet 'create it
        End If

        formTracker.frmRope_Crunches_Sheet.Show()
    End Sub

    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        If formTracker.frmVertical_Leg_Raises_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmVertical_Leg_Raises_Sheet = New Vertical_Leg_Raises_Sheet 'create it
        End If

        formTracker.frmVertical_Leg_Raises_Sheet.Show()
    End Sub

    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        If formTracker.frmSeated_Leg_Tucks_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmSeated_Leg_Tucks_Sheet = New Seated_Leg_Tucks_Sheet 'create it
        End If

        formTracker.frmSeated_Leg_Tucks_Sheet.Show()
    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        If formTracker.frmab_exercises_allp2 Is Nothing Then 'if form does not exist
            formTracker.frmab_exercises_allp2 = New ab_exercises_allp2 'create it
        End If

        formTracker.frmab_exercises_allp2.Show()
    End Sub

End Class
