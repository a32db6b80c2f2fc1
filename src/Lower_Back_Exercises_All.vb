''' <summary>
''' Lower back exercise list. Each exercise button opens its demonstration and the worksheet icon in
''' the same row opens its journal sheet. Screens are kept in formTracker, so each is created once
''' and shown again on later taps.
''' </summary>
Public Class Lower_Back_Exercises_All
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
        If formTracker.frmDeadlifts Is Nothing Then 'if form does not exist
            formTracker.frmDeadlifts = New Deadlifts 'create it
        End If

        formTracker.frmDeadlifts.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If formTracker.frmGood_Mornings Is Nothing Then 'if form does not exist
            formTracker.frmGood_Mornings = New Good_Mornings 'create it
        End If

        formTracker.frmGood_Mornings.Show()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If formTracker.frmHyperextensions Is Nothing Then 'if form does not exist
            formTracker.frmHyperextensions = New Hyperextensions 'create it
        End If

        formTracker.frmHyperextensions.Show()
    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        If formTracker.frmDeadlifts_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmDeadlifts_Sheet = New Deadlifts_Sheet 'create it
        End If

        formTracker.frmDeadlifts_Sheet.Show()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        If formTracker.frmGood_Mornings_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmGood_Mornings_Sheet = New Good_Mornings_Sheet 'create it
        End If

        formTracker.frmGood_Mornings_Sheet.Show()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        If formTracker.frmHyperextensions_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmHyperextensions_Sheet = New Hyperextensions_Sheet 'create it
        End If

        formTracker.frmHyperextensions_Sheet.Show()
    End Sub

End Class
