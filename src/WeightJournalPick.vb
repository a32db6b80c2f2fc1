' A navigation form whose click handlers open other forms, keeping one reference per target form
' in shared fields on formTracker. The picture-box handlers reuse the stored form, while the menu
' handler always closes and replaces it.
Imports System.Data.SqlServerCe
Partial Public Class WeightJournalPick

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        ' Builds the sheet only when formTracker holds none, so repeated PictureBox3 clicks show
        ' the same instance.
        If formTracker.frm_WeightTrainingSheet Is Nothing Then
            formTracker.frm_WeightTrainingSheet = _
            New WeightTrainingSheet
        End If
        formTracker.frm_WeightTrainingSheet.Show()

    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard()

        Else
            ' An existing wizard is closed before being replaced, so every menu click shows a
            ' fresh wizard.
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard()

        End If
        formTracker.frmWorkoutWizard.Show()

    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' Reuses the stored form instead of opening another one.
        If formTracker.frmwts Is Nothing Then
            formTracker.frmwts = New wts
        End If
        formTracker.frmwts.Show()
    End Sub
End Class
