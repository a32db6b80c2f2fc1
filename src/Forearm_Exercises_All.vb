''' <summary>
''' Forearm exercise list. Each exercise button opens its demonstration and the worksheet icon in
''' the same row opens its journal sheet. Screens are kept in formTracker, so each is created once
''' and shown again on later taps.
''' </summary>
Public Class Forearm_Exercises_All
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
        'Barbell Wrist Curls
        If formTracker.frmWrist_Curls Is Nothing Then 'if form does not exist
            formTracker.frmWrist_Curls = New Wrist_Curls 'create it
        End If

        formTracker.frmWrist_Curls.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'Hammer Curls
        If formTracker.frmHammer_Curls Is Nothing Then 'if form does not exist
            formTracker.frmHammer_Curls = New Hammer_Curls 'create it
        End If

        formTracker.frmHammer_Curls.Show()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        'Dumbbell Wrist Curls
        If formTracker.frmDumbbell_Wrist_Curls Is Nothing Then 'if form does not exist
            formTracker.frmDumbbell_Wrist_Curls = New Dumbbell_Wrist_Curls 'create it
        End If

        formTracker.frmDumbbell_Wrist_Curls.Show()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        'Reverse Preacher Curls
        If formTracker.frmReverse_Preacher_Curls Is Nothing Then 'if form does not exist
            formTracker.frmReverse_Preacher_Curls = New Reverse_Preacher_Curls 'create it
        End If

        formTracker.frmReverse_Preacher_Curls.Show()
    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        'Barbell Wrist Curls - worksheet
        If formTracker.frmBarbell_Wrist_Curls_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmBarbell_Wrist_Curls_Sheet = New Barbell_Wrist_Curls_Sheet 'create it
        End If

        formTracker.frmBarbell_Wrist_Curls_Sheet.Show()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        'Hammer Curls - worksheet
        If formTracker.frmHammer_Curls_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmHammer_Curls_Sheet = New Hammer_Curls_Sheet 'create it
        End If

        formTracker.frmHammer_Curls_Sheet.Show()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        'Dumbbell Wrist Curls - worksheet
        If formTracker.frmDumbbell_Wrist_Curls_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmDumbbell_Wrist_Curls_Sheet = New Dumbbell_Wrist_Curls_Sheet 'create it
        End If

        formTracker.frmDumbbell_Wrist_Curls_Sheet.Show()
    End Sub

    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        'Reverse Preacher Curls - worksheet
        If formTracker.frmReverse_Preacher_Curls_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmReverse_Preacher_Curls_Sheet = New Reverse_Preacher_Curls_Sheet 'create it
        End If

        formTracker.frmReverse_Preacher_Curls_Sheet.Show()
    End Sub

End Class
