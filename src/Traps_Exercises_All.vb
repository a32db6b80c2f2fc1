''' <summary>
''' Trapezius exercise list, page 1. Each exercise button opens its demonstration and the worksheet
''' icon in the same row opens its journal sheet; the arrow opens page 2. Screens are kept in
''' formTracker, so each is created once and shown again on later taps.
''' </summary>
Public Class Traps_Exercises_All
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
        'Barbell Upright Rows
        If formTracker.frmBarbell_Upright_Rows Is Nothing Then 'if form does not exist
            formTracker.frmBarbell_Upright_Rows = New Barbell_Upright_Rows 'create it
        End If

        formTracker.frmBarbell_Upright_Rows.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'Smith Upright Rows
        If formTracker.frmSmith_Upright_Rows Is Nothing Then 'if form does not exist
            formTracker.frmSmith_Upright_Rows = New Smith_Upright_Rows 'create it
        End If

        formTracker.frmSmith_Upright_Rows.Show()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        'Dumbbell Upright Rows
        If formTracker.frmDumbbell_Upright_Rows Is Nothing Then 'if form does not exist
            formTracker.frmDumbbell_Upright_Rows = New Dumbbell_Upright_Rows 'create it
        End If

        formTracker.frmDumbbell_Upright_Rows.Show()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        'Barbell Shrugs
        If formTracker.frmBarbell_Shrugs Is Nothing Then 'if form does not exist
            formTracker.frmBarbell_Shrugs = New Barbell_Shrugs 'create it
        End If

        formTracker.frmBarbell_Shrugs.Show()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        'Smith Shrugs
        If formTracker.frmSmith_Shrugs Is Nothing Then 'if form does not exist
            formTracker.frmSmith_Shrugs = New Smith_Shrugs 'create it
        End If

        formTracker.frmSmith_Shrugs.Show()
    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        'Barbell Upright Rows - worksheet
        If formTracker.frmBarbell_Upright_Rows_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmBarbell_Upright_Rows_Sheet = New Barbell_Upright_Rows_Sheet 'create it
        End If

        formTracker.frmBarbell_Upright_Rows_Sheet.Show()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        'Smith Upright Rows - worksheet
        If formTracker.frmSmith_Upright_Rows_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmSmith_Upright_Rows_Sheet = New Smith_Upright_Rows_Sheet 'create it
        End If

        formTracker.frmSmith_Upright_Rows_Sheet.Show()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        'Dumbbell Upright Rows - worksheet
        If formTracker.frmDumbbell_Upright_Rows_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmDumbbell_Upright_Rows_Sheet = New Dumbbell_Upright_Rows_Sheet 'create it
        End If

        formTracker.frmDumbbell_Upright_Rows_Sheet.Show()
    End Sub

    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        'Barbell Shrugs - worksheet
        If formTracker.frmBarbell_Shrugs_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmBarbell_Shrugs_Sheet = New Barbell_Shrugs_Sheet 'create it
        End If

        formTracker.frmBarbell_Shrugs_Sheet.Show()
    End Sub

    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        'Smith Shrugs - worksheet
        If formTracker.frmSmith_Shrugs_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmSmith_Shrugs_Sheet = New Smith_Shrugs_Sheet 'create it
        End If

        formTracker.frmSmith_Shrugs_Sheet.Show()
    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        'page 2
        If formTracker.frmTraps_Exercises_Allp2 Is Nothing Then 'if form does not exist
            formTracker.frmTraps_Exercises_Allp2 = New Traps_Exercises_Allp2 'create it
        End If

        formTracker.frmTraps_Exercises_Allp2.Show()
    End Sub

End Class
