''' <summary>
''' Works as a menu of journal actions. Each of the six buttons opens its own form held in a
''' formTracker field, constructing it only when that field is Nothing and otherwise calling Show on
''' the existing instance rather than building a new one. The menu item works differently: it closes
''' any current WorkoutWizard and assigns a fresh one before showing it. AerobicJournalPick follows
''' the same pattern, so both forms share that single wizard field, and opening the wizard from
''' either one replaces the wizard opened by the other. No handler depends on another having run
''' first, so the buttons can be pressed in any order. The Load handler has no steps.
''' </summary>
Public Class AerobicJournalRead

    Private longDate As Date
    Private dateCoverter1 As String

    Private Sub wts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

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

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If formTracker.frm_aerobic_journal_dates Is Nothing Then
            formTracker.frm_aerobic_journal_dates = New aerobic_journal_dates
        End If
        formTracker.frm_aerobic_journal_dates.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If formTracker.frm_aerobic_journal_exercises Is Nothing Then
            formTracker.frm_aerobic_journal_exercises = New aerobic_journal_exercises
        End If
        formTracker.frm_aerobic_journal_exercises.Show()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If formTracker.frm_aerobic_journal_erase_entry Is Nothing Then
            formTracker.frm_aerobic_journal_erase_entry = New aerobic_journal_erase_entry
        End If
        formTracker.frm_aerobic_journal_erase_entry.Show()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If formTracker.frm_aerobic_journal_erase_exercise Is Nothing Then
            formTracker.frm_aerobic_journal_erase_exercise = New aerobic_journal_erase_exercise
        End If
        formTracker.frm_aerobic_journal_erase_exercise.Show()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If formTracker.frm_aerobicJournal_EditEntry Is Nothing Then
            formTracker.frm_aerobicJournal_EditEntry = New aerobicJournal_EditEntry
        End If
        formTracker.frm_aerobicJournal_EditEntry.Show()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If formTracker.frm_aerobic_journal_viewnotes Is Nothing Then
            formTracker.frm_aerobic_journal_viewnotes = New aerobic_journal_viewnotes
        End If
        formTracker.frm_aerobic_journal_viewnotes.Show()
    End Sub
End Class
