''' <summary>
''' Bicep exercise list, page 1. Each exercise button opens its demonstration and the worksheet icon
''' in the same row opens its journal sheet; the arrow opens page 2. Screens are kept in
''' formTracker, so each is created once and shown again on later taps.
''' </summary>
Public Class bicep_exercises_all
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
        'Standing Barbell Curls
        If formTracker.frmStanding_Barbell_Curls Is Nothing Then 'if form does not exist
            formTracker.frmStanding_Barbell_Curls = New Standing_Barbell_Curls 'create it
        End If

        formTracker.frmStanding_Barbell_Curls.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'Seated Dumbbell Curls
        If formTracker.frmSeated_Dumbbell_Curls Is Nothing Then 'if form does not exist
            formTracker.frmSeated_Dumbbell_Curls = New Seated_Dumbbell_Curls 'create it
        End If

        formTracker.frmSeated_Dumbbell_Curls.Show()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        'Dumbbell Concentration Curls
        If formTracker.frmDumbbell_Concentration_Curls Is Nothing Then 'if form does not exist
            formTracker.frmDumbbell_Concentration_Curls = New Dumbbell_Concentration_Curls 'create it
        End If

        formTracker.frmDumbbell_Concentration_Curls.Show()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        'Lying Dumbbell Curls
        If formTracker.frmLying_Dumbbell_Curls Is Nothing Then 'if form does not exist
            formTracker.frmLying_Dumbbell_Curls = New Lying_Dumbbell_Curls 'create it
        End If

        formTracker.frmLying_Dumbbell_Curls.Show()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        'Preacher Curls
        If formTracker.frmPreacher_Curls Is Nothing Then 'if form does not exist
            formTracker.frmPreacher_Curls = New Preacher_Curls 'create it
        End If

        formTracker.frmPreacher_Curls.Show()
    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        'Standing Barbell Curls - worksheet
        If formTracker.frmStanding_Barbell_Curls_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmStanding_Barbell_Curls_Sheet = New Standing_Barbell_Curls_Sheet 'create it
        End If

        formTracker.frmStanding_Barbell_Curls_Sheet.Show()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        'Seated Dumbbell Curls - worksheet
        If formTracker.frmSeated_Dumbbell_Curls_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmSeated_Dumbbell_Curls_Sheet = New Seated_Dumbbell_Curls_Sheet 'create it
        End If

        formTracker.frmSeated_Dumbbell_Curls_Sheet.Show()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        'Dumbbell Concentration Curls - worksheet
        If formTracker.frmDumbbell_Concentration_Curls_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmDumbbell_Concentration_Curls_Sheet = New Dumbbell_Concentration_Curls_Sheet 'create it
        End If

        formTracker.frmDumbbell_Concentration_Curls_Sheet.Show()
    End Sub

    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        'Lying Dumbbell Curls - worksheet
        If formTracker.frmLying_Dumbbell_Curls_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmLying_Dumbbell_Curls_Sheet = New Lying_Dumbbell_Curls_Sheet 'create it
        End If

        formTracker.frmLying_Dumbbell_Curls_Sheet.Show()
    End Sub

    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        'Preacher Curls - worksheet
        If formTracker.frmPreacher_Curls_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmPreacher_Curls_Sheet = New Preacher_Curls_Sheet 'create it
        End If

        formTracker.frmPreacher_Curls_Sheet.Show()
    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        'page 2
        If formTracker.frmbicep_exercises_all_p2 Is Nothing Then 'if form does not exist
            formTracker.frmbicep_exercises_all_p2 = New bicep_exercises_all_p2 'create it
        End If

        formTracker.frmbicep_exercises_all_p2.Show()
    End Sub

End Class
