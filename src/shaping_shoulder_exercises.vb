''' <summary>
''' Form that acts as a menu: each button, picture box or menu item opens one other form. Every
''' handler except the wizard's keeps one instance per target in a variable, creating it only when
''' that variable is Nothing and then calling Show, so later clicks reuse the same form object. The
''' wizard handler instead always discards any existing instance for a new one.
''' </summary>
Public Class shaping_shoulder_exercises

    Public Sub New()
        ' The base form is constructed first, then InitializeComponent builds the designer
        ' controls.
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        If frmWorkoutWizard Is Nothing Then
            frmWorkoutWizard = New WorkoutWizard
        Else
            ' An existing wizard is closed and replaced, so each click starts a new wizard rather
            ' than resuming the previous one.
            frmWorkoutWizard.Close()
            frmWorkoutWizard = New WorkoutWizard
        End If

        frmWorkoutWizard.Show()

    End Sub

    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button138.Click

        ' Created only on first use; afterwards Show is called on the same instance.
        If frmbarbellPress Is Nothing Then
            frmbarbellPress = New barbellPress
        End If

        frmbarbellPress.Show()

    End Sub

    Private Sub Button140_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button140.Click

        If frmrear_dumbell_raises Is Nothing Then
            frmrear_dumbell_raises = New rear_dumbell_raises
        End If

        frmrear_dumbell_raises.Show()

    End Sub

    Private Sub Button142_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button142.Click

        If frmside_lat_raises Is Nothing Then
            frmside_lat_raises = New side_lat_raises
        End If

        frmside_lat_raises.Show()

    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As Object, _
     ByVal e As System.EventArgs) Handles PictureBox2.Click

        ' Picture boxes open the matching sheet forms with the same create-once pattern.
        If frmBarbell_Press_Sheet Is Nothing Then
            frmBarbell_Press_Sheet = New Barbell_Press_Sheet
        End If

        frmBarbell_Press_Sheet.Show()

    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As Object, _
     ByVal e As System.EventArgs) Handles PictureBox3.Click

        If frmRear_Dumbbell_Raises_Sheet Is Nothing Then
            frmRear_Dumbbell_Raises_Sheet = New Rear_Dumbbell_Raises_Sheet
        End If

        frmRear_Dumbbell_Raises_Sheet.Show()

    End Sub

    Private Sub PictureBox4_Clicked(ByVal sender As Object, _
     ByVal e As System.EventArgs) Handles PictureBox4.Click

        If frmSide_Dumbbell_Raises_Sheet Is Nothing Then
            frmSide_Dumbbell_Raises_Sheet = New Side_Dumbbell_Raises_Sheet
        End If

        frmSide_Dumbbell_Raises_Sheet.Show()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If frmshoulder_exercises_all Is Nothing Then
            frmshoulder_exercises_all = New shoulder_exercises_all
        End If

        frmshoulder_exercises_all.Show()

    End Sub
End Class
