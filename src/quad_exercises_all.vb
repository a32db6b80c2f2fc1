''' <summary>
''' Quadriceps exercise list, page 1. Each exercise button opens its demonstration and the worksheet
''' icon in the same row opens its journal sheet. PictureBox6 opens page 2. Screens are kept in
''' formTracker, so each is created once and shown again on later taps.
''' </summary>
Public Class quad_exercises_all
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
        If formTracker.frmSquats Is Nothing Then 'if form does not exist
            formTracker.frmSquats = New Squats 'create it
        End If

        formTracker.frmSquats.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If formTracker.frmLeg_Press Is Nothing Then 'if form does not exist
            formTracker.frmLeg_Press = New Leg_Press 'create it
        End If

        formTracker.frmLeg_Press.Show()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If formTracker.frmLunges Is Nothing Then 'if form does not exist
            formTracker.frmLunges = New Lunges 'create it
        End If

        formTracker.frmLunges.Show()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If formTracker.frmLeg_Extensions Is Nothing Then 'if form does not exist
            formTracker.frmLeg_Extensions = New Leg_Extensions 'create it
        End If

        formTracker.frmLeg_Extensions.Show()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If formTracker.frmSmith_Squats Is Nothing Then 'if form does not exist
            formTracker.frmSmith_Squats = New Smith_Squats 'create it
        End If

        formTracker.frmSmith_Squats.Show()
    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        If formTracker.frmSquats_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmSquats_Sheet = New Squats_Sheet 'create it
        End If

        formTracker.frmSquats_Sheet.Show()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        If formTracker.frmLeg_Press_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmLeg_Press_Sheet = New Leg_Press_Sheet 'create it
        End If

        formTracker.frmLeg_Press_Sheet.Show()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        If formTracker.frmLunges_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmLunges_Sheet = New Lunges_Sheet 'create it
        End If

        formTracker.frmLunges_Sheet.Show()
    End Sub

    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        If formTracker.frmLeg_Extensions_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmLeg_Extensions_Sheet = New Leg_Extensions_Sheet 'create it
        End If

        formTracker.frmLeg_Extensions_Sheet.Show()
    End Sub

    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        If formTracker.frmSmith_Squats_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmSmith_Squats_Sheet = New Smith_Squats_Sheet 'create it
        End If

        formTracker.frmSmith_Squats_Sheet.Show()
    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        If formTracker.frmquad_exercises_allp2 Is Nothing Then 'if form does not exist
            formTracker.frmquad_exercises_allp2 = New quad_exercises_allp2 'create it
        End If

        formTracker.frmquad_exercises_allp2.Show()
    End Sub

End Class
