''' <summary>
''' Serves as a menu form for tricep exercises, where each click handler opens another form through
''' fields on the shared formTracker holder. Most handlers create a form only when its tracker field
''' is Nothing, then show the stored instance, so repeated clicks reuse one object per field. The
''' menu item handler differs: it closes any existing wizard and stores a new one before showing it.
''' </summary>
Public Class gmv_Tricep_Exercises


    ''' <summary>
    ''' The Handles clauses below only start receiving events once InitializeComponent assigns the
    ''' designer's controls.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        '  Required by the Windows Form Designer
        InitializeComponent()

    End Sub

#Region " Designer Functions "

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        Else
            ' Closing the old wizard before replacing the reference keeps two wizard windows from
            ' staying open; the new instance starts over instead of keeping earlier state.
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If
        formTracker.frmWorkoutWizard.Show()

    End Sub

    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button138.Click

        ' Creating the form only on the first click means later clicks show that same object
        ' again.
        If formTracker.frmCable_Pull_Downs Is Nothing Then
            formTracker.frmCable_Pull_Downs = New Cable_Pull_Downs()
        End If
        formTracker.frmCable_Pull_Downs.Show()

    End Sub

    Private Sub Button140_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button140.Click

        If formTracker.frmBarbell_Extensions Is Nothing Then
            formTracker.frmBarbell_Extensions = New Barbell_Extensions()
        End If
        formTracker.frmBarbell_Extensions.Show()

    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click

        If formTracker.frmReverse_Grip_Pull_Downs_Sheet Is Nothing Then
            formTracker.frmReverse_Grip_Pull_Downs_Sheet = New Reverse_Grip_Pull_Downs_Sheet()
        End If
        formTracker.frmReverse_Grip_Pull_Downs_Sheet.Show()

    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click

        If formTracker.frmBarbell_Extensions_Sheet Is Nothing Then
            formTracker.frmBarbell_Extensions_Sheet = New Barbell_Extensions_Sheet()
        End If
        formTracker.frmBarbell_Extensions_Sheet.Show()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If formTracker.frmTricep_Exercises_All Is Nothing Then
            formTracker.frmTricep_Exercises_All = New Tricep_Exercises_All()
        End If
        formTracker.frmTricep_Exercises_All.Show()

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        If formTracker.frmhelp_gmv Is Nothing Then
            formTracker.frmhelp_gmv = New help_gmv()
        End If
        formTracker.frmhelp_gmv.Show()

    End Sub

#End Region
End Class
