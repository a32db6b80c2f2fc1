''' <summary>
''' Basic Routine page of the muscle gain splits. Each exercise button opens its demonstration,
''' each worksheet picture its journal sheet, and Show All the muscle group's exercise list.
''' </summary>
Public Class Forearm_Exercises
    ''' <summary>
    ''' The current wizard is closed before a new one is built, so only the newest instance stays
    ''' referenced and each tap discards the old one.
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
    ''' Button138 opens the wrist curl demonstration. The form is created the first time its field
    ''' is Nothing and reused after that.
    ''' </summary>
    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button138.Click
        If (frmWrist_Curls Is Nothing) Then
            frmWrist_Curls = New Wrist_Curls()
        End If
        frmWrist_Curls.Show()
    End Sub

    Private Sub Button140_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button140.Click
        If (frmHammer_Curls Is Nothing) Then
            frmHammer_Curls = New Hammer_Curls()
        End If
        frmHammer_Curls.Show()
    End Sub

    ''' <summary>
    ''' PictureBox2 opens the barbell wrist curl worksheet, the sheet paired with Button138.
    ''' PictureBox3 below pairs with Button140.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        If (frmBarbell_Wrist_Curls_Sheet Is Nothing) Then
            frmBarbell_Wrist_Curls_Sheet = New Barbell_Wrist_Curls_Sheet()
        End If
        frmBarbell_Wrist_Curls_Sheet.Show()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        If (frmHammer_Curls_Sheet Is Nothing) Then
            frmHammer_Curls_Sheet = New Hammer_Curls_Sheet()
        End If
        frmHammer_Curls_Sheet.Show()
    End Sub

    ''' <summary>
    ''' Show All opens the forearm list. That list holds four exercises with their worksheets,
    ''' including the two on this page.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If (frmForearm_Exercises_All Is Nothing) Then
            frmForearm_Exercises_All = New Forearm_Exercises_All()
        End If
        frmForearm_Exercises_All.Show()
    End Sub
End Class
