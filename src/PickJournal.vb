' Chooser form that sends the user to the weight journal picker, the aerobic journal picker or the
' workout wizard, through shared references in formTracker. Both pickers are created on their
' first click and reused after that. The wizard is closed and rebuilt on every menu click.
Imports System.Data.SqlServerCe
Public Class PickJournal

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else
            formTracker.frmWorkoutWizard.Close()
            ' A new WorkoutWizard replaces the closed one, so its state never carries over between
            ' menu clicks.
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Once created, the weight picker stays in formTracker, and later clicks show that same
        ' instance.
        If formTracker.frmWeightJournalPick Is Nothing Then
            formTracker.frmWeightJournalPick = New WeightJournalPick
        End If
        formTracker.frmWeightJournalPick.Show()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        If formTracker.frm_AerobicJournalPick Is Nothing Then
            formTracker.frm_AerobicJournalPick = New AerobicJournalPick
        End If
        formTracker.frm_AerobicJournalPick.Show()
    End Sub

End Class
