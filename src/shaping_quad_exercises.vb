''' <summary>
''' Serves as a navigation form that opens other forms from its buttons, picture boxes and menu
''' item. Each form reference is held in a field of formTracker rather than in this class, so other
''' code reading those fields sees the same instances. Every handler but one checks its field,
''' creates the form only when the field is Nothing, and then shows it, so later clicks reuse that
''' same instance. The menu item handler instead replaces its form on every click.
''' </summary>
Public Class shaping_quad_exercises

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Unlike the other handlers, an existing WorkoutWizard is closed and swapped for a new
        ' one, so each click opens a wizard with none of the previous one's state.
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub

    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button138.Click
        ' The form is created only once; repeated clicks call Show on the stored instance, keeping
        ' whatever it already holds.
        If formTracker.frmSquats Is Nothing Then
            formTracker.frmSquats = New Squats()
        End If

        formTracker.frmSquats.Show()
    End Sub

    Private Sub Button140_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button140.Click
        If formTracker.frmLeg_Press Is Nothing Then
            formTracker.frmLeg_Press = New Leg_Press()
        End If
        formTracker.frmLeg_Press.Show()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If formTracker.frmLunges Is Nothing Then
            formTracker.frmLunges = New Lunges()
        End If
        formTracker.frmLunges.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If formTracker.frmLeg_Extensions Is Nothing Then
            formTracker.frmLeg_Extensions = New Leg_Extensions()
        End If
        formTracker.frmLeg_Extensions.Show()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' The picture box handlers follow the same create-once-then-show pattern, each with its
        ' own formTracker field.
        If formTracker.frmSquats_Sheet Is Nothing Then
            formTracker.frmSquats_Sheet = New Squats_Sheet()
        End If

        formTracker.frmSquats_Sheet.Show()
    End Sub
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        If formTracker.frmLeg_Press_Sheet Is Nothing Then
            formTracker.frmLeg_Press_Sheet = New Leg_Press_Sheet()
        End If

        formTracker.frmLeg_Press_Sheet.Show()
    End Sub
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        If formTracker.frmLunges_Sheet Is Nothing Then
            formTracker.frmLunges_Sheet = New Lunges_Sheet()
        End If

        formTracker.frmLunges_Sheet.Show()
    End Sub
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        If formTracker.frmLeg_Extensions_Sheet Is Nothing Then
            formTracker.frmLeg_Extensions_Sheet = New Leg_Extensions_Sheet()
        End If

        formTracker.frmLeg_Extensions_Sheet.Show()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The last button opens quad_exercises_all with the same create-once pattern.
        If formTracker.frmquad_exercises_all Is Nothing Then
            formTracker.frmquad_exercises_all = New quad_exercises_all()
        End If

        formTracker.frmquad_exercises_all.Show()
    End Sub
End Class
