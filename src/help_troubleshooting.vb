''' <summary>
''' Help page "Troubleshooting", opened from Help > Troubleshooting and kept in
''' formTracker.frm_help_troubleshooting. Its text is read-only. Home closes and rebuilds the
''' start screen, as on the other screens.
''' </summary>
Public Class help_troubleshooting

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub
End Class
