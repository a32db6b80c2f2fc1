''' <summary>
''' Navigation form that opens other forms through references held in formTracker, so any form
''' reading those fields gets the same instances. The menu item closes any existing wizard and shows
''' a new one. The button and picture box create their forms only when the stored reference is
''' Nothing, and otherwise show the kept instance.
''' </summary>
Public Class Outer_Thigh_Exercises_All

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else
            ' Closing before replacing means each menu click starts a fresh WorkoutWizard instead
            ' of reusing an old one.
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub

    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button138.Click
        If formTracker.frmCable_Abductors Is Nothing Then
            formTracker.frmCable_Abductors = New Cable_Abductors
        End If
        formTracker.frmCable_Abductors.Show()
    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        If formTracker.frmCable_Abductors_Sheet Is Nothing Then
            formTracker.frmCable_Abductors_Sheet = New Cable_Abductors_Sheet
        End If
        formTracker.frmCable_Abductors_Sheet.Show()
    End Sub

End Class
