''' <summary>
''' Glute exercise list. Each exercise button opens its demonstration and the worksheet icon in the
''' same row opens its journal sheet. Screens are kept in formTracker, so each is created once and
''' shown again on later taps.
''' </summary>
Public Class Glute_Exercises_All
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
        If formTracker.frmBench_Kickbacks Is Nothing Then 'if form does not exist
            formTracker.frmBench_Kickbacks = New Bench_Kickbacks 'create it
        End If

        formTracker.frmBench_Kickbacks.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If formTracker.frmRear_Leg_Scissors Is Nothing Then 'if form does not exist
            formTracker.frmRear_Leg_Scissors = New Rear_Leg_Scissors 'create it
        End If

        formTracker.frmRear_Leg_Scissors.Show()
    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        If formTracker.frmBench_Kickbacks_Sheets Is Nothing Then 'if form does not exist
            formTracker.frmBench_Kickbacks_Sheets = New Bench_Kickbacks_Sheets 'create it
        End If

        formTracker.frmBench_Kickbacks_Sheets.Show()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        If formTracker.frmRear_Leg_Scissors_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmRear_Leg_Scissors_Sheet = New Rear_Leg_Scissors_Sheet 'create it
        End If

        formTracker.frmRear_Leg_Scissors_Sheet.Show()
    End Sub

End Class
