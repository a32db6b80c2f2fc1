''' <summary>
''' Calf exercise list. Each exercise button opens its demonstration and the worksheet icon in the
''' same row opens its journal sheet. Screens are kept in formTracker, so each is created once and
''' shown again on later taps.
''' </summary>
Public Class calf_exercises_all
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
        If formTracker.frmStanding_Calf_Raises Is Nothing Then 'if form does not exist
            formTracker.frmStanding_Calf_Raises = New Standing_Calf_Raises 'create it
        End If

        formTracker.frmStanding_Calf_Raises.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If formTracker.frmSeated_Calf_Raises Is Nothing Then 'if form does not exist
            formTracker.frmSeated_Calf_Raises = New Seated_Calf_Raises 'create it
        End If

        formTracker.frmSeated_Calf_Raises.Show()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If formTracker.frmOne_leg_Dumbbell_Calf_Raises Is Nothing Then 'if form does not exist
            formTracker.frmOne_leg_Dumbbell_Calf_Raises = New One_leg_Dumbbell_Calf_Raises 'create it
        End If

        formTracker.frmOne_leg_Dumbbell_Calf_Raises.Show()
    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        If formTracker.frmStanding_Calf_Raises_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmStanding_Calf_Raises_Sheet = New Standing_Calf_Raises_Sheet 'create it
        End If

        formTracker.frmStanding_Calf_Raises_Sheet.Show()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        If formTracker.frmSeated_Calf_Raises_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmSeated_Calf_Raises_Sheet = New Seated_Calf_Raises_Sheet 'create it
        End If

        formTracker.frmSeated_Calf_Raises_Sheet.Show()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        If formTracker.frmOne_leg_Dumbbell_Calf_Raises_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmOne_leg_Dumbbell_Calf_Raises_Sheet = New One_leg_Dumbbell_Calf_Raises_Sheet 'create it
        End If

        formTracker.frmOne_leg_Dumbbell_Calf_Raises_Sheet.Show()
    End Sub

End Class
