''' <summary>
''' Second page of a bicep exercise menu, where each click handler opens another form held in a
''' shared formTracker field. A form is built only while its field is Nothing, and later clicks
''' reuse that instance. The menu item instead closes any existing WorkoutWizard and replaces it
''' with a new one.
''' </summary>
Public Class bicep_exercises_all_p2

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        Else
            ' Closing the old wizard before making a new one means each menu click starts the
            ' wizard afresh rather than bringing back its previous state.
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub

    ' Launches next (first) page of exercises for body part
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        If formTracker.frmbicep_exercises_all Is Nothing Then
            formTracker.frmbicep_exercises_all = New bicep_exercises_all()
        End If
        formTracker.frmbicep_exercises_all.Show()
    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' The sheet form and the form opened by Button138 have separate tracker fields, so each is
        ' created and reused on its own.
        If formTracker.frmDumbbell_Preacher_Curls_Sheet Is Nothing Then
            formTracker.frmDumbbell_Preacher_Curls_Sheet = New Dumbbell_Preacher_Curls_Sheet()
        End If
        formTracker.frmDumbbell_Preacher_Curls_Sheet.Show()
    End Sub

    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button138.Click
        If formTracker.frmDumbbell_Preacher_Curls Is Nothing Then
            formTracker.frmDumbbell_Preacher_Curls = New Dumbbell_Preacher_Curls()
        End If
        formTracker.frmDumbbell_Preacher_Curls.Show()
    End Sub

End Class
