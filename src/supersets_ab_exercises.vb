''' <summary>
''' Each click handler opens another form and keeps its instance in a form variable that it reads
''' and sets. Most handlers create their form only when that variable is Nothing, and otherwise show
''' the existing instance. Repeated clicks therefore bring up the same window with its state kept.
''' The menu handler instead always replaces the wizard with a new instance.
''' </summary>
Public Class supersets_ab_exercises


    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If (frmWorkoutWizard Is Nothing) Then
            frmWorkoutWizard = New WorkoutWizard()
        Else
            ' The old wizard is closed before it is replaced, so only one stays open and each
            ' click starts from a fresh instance.
            frmWorkoutWizard.Close()
            frmWorkoutWizard = New WorkoutWizard()
        End If
        frmWorkoutWizard.Show()
    End Sub

    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button138.Click
        If frmFloor_Crunches Is Nothing Then
            frmFloor_Crunches = New Floor_Crunches()
        End If
        frmFloor_Crunches.Show()

    End Sub

    Private Sub Button140_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button140.Click
        If frmLeg_Raises Is Nothing Then
            frmLeg_Raises = New Leg_Raises()
        End If
        frmLeg_Raises.Show()

    End Sub

    ''' <summary>
    ''' The picture boxes open the sheet forms, which are separate from the Floor_Crunches and
    ''' Leg_Raises forms that the buttons open.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        If frmFloor_Crunches_Sheet Is Nothing Then
            frmFloor_Crunches_Sheet = New Floor_Crunches_Sheet()
        End If
        frmFloor_Crunches_Sheet.Show()

    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        If frmLying_Leg_Raises_Sheet Is Nothing Then
            frmLying_Leg_Raises_Sheet = New Lying_Leg_Raises_Sheet()
        End If
        frmLying_Leg_Raises_Sheet.Show()

    End Sub


    
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If frmab_exercises_all Is Nothing Then
            frmab_exercises_all = New ab_exercises_all()
        End If
        frmab_exercises_all.Show()
        
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If frmhelp_supersets Is Nothing Then
            frmhelp_supersets = New help_supersets()
        End If
        frmhelp_supersets.Show()
    End Sub
End Class
