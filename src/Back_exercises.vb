''' <summary>
''' Basic Routine page of the muscle gain splits. Each exercise button opens its demonstration,
''' each worksheet picture its journal sheet, and Show All the muscle group's exercise list.
''' </summary>
Public Class Back_exercises
    ''' <summary>
    ''' The wizard is never reused. Any open instance is closed and a new one takes its place, so
    ''' each tap shows a newly built wizard rather than the one already open.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If (frmWorkoutWizard Is Nothing) Then
            frmWorkoutWizard = New WorkoutWizard()
        Else
            frmWorkoutWizard.Close()
            frmWorkoutWizard = New WorkoutWizard()
        End If
        frmWorkoutWizard.Show()
    End Sub

    ''' <summary>
    ''' Demonstration screens are created on the first tap only. The stored reference keeps that
    ''' instance, so later taps show the same screen again instead of building another.
    ''' </summary>
    Private Sub Button143_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button143.Click
        If (frmChins Is Nothing) Then
            frmChins = New Chins()
        End If
        frmChins.Show()
    End Sub

    Private Sub Button142_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button142.Click
        If (frmSeated_Cable_Rows Is Nothing) Then
            frmSeated_Cable_Rows = New Seated_Cable_Rows()
        End If
        frmSeated_Cable_Rows.Show()
    End Sub

    ''' <summary>
    ''' Worksheets follow the same create-once rule, so whatever a sheet holds stays with that one
    ''' instance between taps.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        If (frmChins_Sheet Is Nothing) Then
            frmChins_Sheet = New Chins_Sheet()
        End If
        frmChins_Sheet.Show()
    End Sub

    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        If (frmSeated_Cable_Rows_Sheet Is Nothing) Then
            frmSeated_Cable_Rows_Sheet = New Seated_Cable_Rows_Sheet()
        End If
        frmSeated_Cable_Rows_Sheet.Show()
    End Sub

    ''' <summary>
    ''' Show All opens the lat list and Button2 below opens the mid-back list. Each is created once
    ''' and reused afterwards.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If (frmLat_Exercises_All Is Nothing) Then
            frmLat_Exercises_All = New Lat_Exercises_All()
        End If
        frmLat_Exercises_All.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If (frmMidback_Exercises_All Is Nothing) Then
            frmMidback_Exercises_All = New Midback_Exercises_All()
        End If
        frmMidback_Exercises_All.Show()
    End Sub
End Class
