''' <summary>
''' Lats exercise list, page 1. Each exercise button opens its demonstration and the worksheet icon
''' in the same row opens its journal sheet; the arrow opens page 2. Screens are kept in
''' formTracker, so each is created once and shown again on later taps.
''' </summary>
Public Class Lat_Exercises_All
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
        'Chins
        If formTracker.frmChins Is Nothing Then 'if form does not exist
            formTracker.frmChins = New Chins 'create it
        End If

        formTracker.frmChins.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'Wide-Grip Chins
        If formTracker.frmWide_Grip_Chins Is Nothing Then 'if form does not exist
            formTracker.frmWide_Grip_Chins = New Wide_Grip_Chins 'create it
        End If

        formTracker.frmWide_Grip_Chins.Show()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        'Close-Grip Chins
        If formTracker.frmClose_Grip_Chins Is Nothing Then 'if form does not exist
            formTracker.frmClose_Grip_Chins = New Close_Grip_Chins 'create it
        End If

        formTracker.frmClose_Grip_Chins.Show()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        'Reverse-Grip Barbell Rows
        If formTracker.frmReverse_Grip_Barbell_Rows Is Nothing Then 'if form does not exist
            formTracker.frmReverse_Grip_Barbell_Rows = New Reverse_Grip_Barbell_Rows 'create it
        End If

        formTracker.frmReverse_Grip_Barbell_Rows.Show()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        'One-Arm Dumbbell Rows
        If formTracker.frmOne_Arm_Dumbbell_Rows Is Nothing Then 'if form does not exist
            formTracker.frmOne_Arm_Dumbbell_Rows = New One_Arm_Dumbbell_Rows 'create it
        End If

        formTracker.frmOne_Arm_Dumbbell_Rows.Show()
    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        'Chins - worksheet
        If formTracker.frmChins_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmChins_Sheet = New Chins_Sheet 'create it
        End If

        formTracker.frmChins_Sheet.Show()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        'Wide-Grip Chins - worksheet
        If formTracker.frmWide_Grip_Chins_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmWide_Grip_Chins_Sheet = New Wide_Grip_Chins_Sheet 'create it
        End If

        formTracker.frmWide_Grip_Chins_Sheet.Show()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        'Close-Grip Chins - worksheet
        If formTracker.frmClose_Grip_Chins_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmClose_Grip_Chins_Sheet = New Close_Grip_Chins_Sheet 'create it
        End If

        formTracker.frmClose_Grip_Chins_Sheet.Show()
    End Sub

    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        'Reverse-Grip Barbell Rows - worksheet
        If formTracker.frmReverse_Grip_Barbell_Rows_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmReverse_Grip_Barbell_Rows_Sheet = New Reverse_Grip_Barbell_Rows_Sheet 'create it
        End If

        formTracker.frmReverse_Grip_Barbell_Rows_Sheet.Show()
    End Sub

    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        'One-Arm Dumbbell Rows - worksheet
        If formTracker.frmOne_Arm_Dumbbell_Rows_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmOne_Arm_Dumbbell_Rows_Sheet = New One_Arm_Dumbbell_Rows_Sheet 'create it
        End If

        formTracker.frmOne_Arm_Dumbbell_Rows_Sheet.Show()
    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        'page 2
        If formTracker.frmLat_Exercises_Allp2 Is Nothing Then 'if form does not exist
            formTracker.frmLat_Exercises_Allp2 = New Lat_Exercises_Allp2 'create it
        End If

        formTracker.frmLat_Exercises_Allp2.Show()
    End Sub

End Class
