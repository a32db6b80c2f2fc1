''' <summary>
''' Acts as the hamstring exercise menu, where each button, picture box or menu item opens another
''' form and keeps it in a matching formTracker field. Exercise and sheet handlers create their form
''' only while the field is Nothing, then show it, so later clicks reach the same instance. The
''' wizard handler instead replaces any existing wizard.
''' </summary>
Public Class shapingHamstring_Exercises
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    ''' <summary>
    ''' Closing the old wizard before assigning a new one means each click starts from a fresh
    ''' WorkoutWizard rather than reshowing the old one's state.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If
        formTracker.frmWorkoutWizard.Show()

    End Sub

    ''' <summary>
    ''' Repeat clicks call Show on the stored Leg_Curls instance instead of opening a second window.
    ''' </summary>
    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button138.Click

        If formTracker.frmLeg_Curls Is Nothing Then
            formTracker.frmLeg_Curls = New Leg_Curls
        End If
        formTracker.frmLeg_Curls.Show()

    End Sub

    Private Sub Button140_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button140.Click

        If formTracker.frmStiff_Legged_Deadlifts Is Nothing Then
            formTracker.frmStiff_Legged_Deadlifts = New Stiff_Legged_Deadlifts
        End If
        formTracker.frmStiff_Legged_Deadlifts.Show()

    End Sub

    ''' <summary>
    ''' This opens the deadlift sheet, which is tracked in a separate formTracker field from the
    ''' exercise form that Button140 opens.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click

        If formTracker.frmStiff_Legged_Deadlifts_Sheet Is Nothing Then
            formTracker.frmStiff_Legged_Deadlifts_Sheet = New Stiff_Legged_Deadlifts_Sheet
        End If
        formTracker.frmStiff_Legged_Deadlifts_Sheet.Show()

    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click

        If formTracker.frmLeg_Curls_Sheet Is Nothing Then
            formTracker.frmLeg_Curls_Sheet = New Leg_Curls_Sheet
        End If
        formTracker.frmLeg_Curls_Sheet.Show()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If formTracker.frmHamstrings_Exercises_All Is Nothing Then
            formTracker.frmHamstrings_Exercises_All = New Hamstring_Exercises_All
        End If
        formTracker.frmHamstrings_Exercises_All.Show()

    End Sub
End Class
