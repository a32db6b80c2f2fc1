''' <summary>
''' Midback exercise list. Each exercise button opens its demonstration and the worksheet icon in
''' the same row opens its journal sheet. Screens are kept in formTracker, so each is created once
''' and shown again on later taps.
''' </summary>
Public Class Midback_Exercises_All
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
        'Seated Cable Rows
        If formTracker.frmSeated_Cable_Rows Is Nothing Then 'if form does not exist
            formTracker.frmSeated_Cable_Rows = New Seated_Cable_Rows 'create it
        End If

        formTracker.frmSeated_Cable_Rows.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'Bent-Over Barbell Rows
        If formTracker.frmBent_Over_Barbell_Rows Is Nothing Then 'if form does not exist
            formTracker.frmBent_Over_Barbell_Rows = New Bent_Over_Barbell_Rows 'create it
        End If

        formTracker.frmBent_Over_Barbell_Rows.Show()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        'T-Bar Rows
        If formTracker.frmT_Bar_Rows Is Nothing Then 'if form does not exist
            formTracker.frmT_Bar_Rows = New T_Bar_Rows 'create it
        End If

        formTracker.frmT_Bar_Rows.Show()
    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        'Seated Cable Rows - worksheet
        If formTracker.frmSeated_Cable_Rows_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmSeated_Cable_Rows_Sheet = New Seated_Cable_Rows_Sheet 'create it
        End If

        formTracker.frmSeated_Cable_Rows_Sheet.Show()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        'Bent-Over Barbell Rows - worksheet
        If formTracker.frmBent_Over_Barbell_Rows_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmBent_Over_Barbell_Rows_Sheet = New Bent_Over_Barbell_Rows_Sheet 'create it
        End If

        formTracker.frmBent_Over_Barbell_Rows_Sheet.Show()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        'T-Bar Rows - worksheet
        If formTracker.frmT_Bar_Rows_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmT_Bar_Rows_Sheet = New T_Bar_Rows_Sheet 'create it
        End If

        formTracker.frmT_Bar_Rows_Sheet.Show()
    End Sub

End Class
