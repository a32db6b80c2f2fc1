''' <summary>
''' Clicking either picture opens a form kept in a shared formTracker field, creating it only when
''' that field is Nothing, so later clicks show the same instance again. The menu item always
''' replaces the workout wizard: any existing one is closed and a new WorkoutWizard is assigned and
''' shown. All three handlers use the same formTracker fields that other forms use, so a form opened
''' here is the one those screens see.
''' </summary>
Public Class AerobicJournalPick

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        If formTracker.frm_Aerobics_Sheet Is Nothing Then
            formTracker.frm_Aerobics_Sheet = New Aerobics_Sheet
        End If
        formTracker.frm_Aerobics_Sheet.Show()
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
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        If formTracker.frm_AerobicJournalRead Is Nothing Then
            formTracker.frm_AerobicJournalRead = New AerobicJournalRead
        End If
        formTracker.frm_AerobicJournalRead.Show()
    End Sub

End Class
