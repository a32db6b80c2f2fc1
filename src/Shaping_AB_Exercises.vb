''' <summary>
''' Menu form for ab exercises that opens exercise forms and their sheet forms from buttons and
''' picture boxes. Each handler checks a shared formTracker field, creates the target form only when
''' that field is Nothing, and shows the stored instance, so repeated clicks reuse one window per
''' target. The menu item instead closes any open workout wizard and replaces it with a new one.
''' </summary>
Public Class shaping_ab_exercises
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Closing before reassigning leaves only the new wizard held by formTracker; on a first
        ' click it is simply created.
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub

    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button138.Click
        If formTracker.frmFloor_Crunches Is Nothing Then
            formTracker.frmFloor_Crunches = New Floor_Crunches()
        End If
        formTracker.frmFloor_Crunches.Show()
    End Sub

    Private Sub Button140_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button140.Click
        If formTracker.frmLeg_Raises Is Nothing Then
            formTracker.frmLeg_Raises = New Leg_Raises()
        End If
        formTracker.frmLeg_Raises.Show()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' Picture box clicks open sheet forms, which are kept in their own formTracker fields
        ' apart from the exercise forms that buttons open.
        If formTracker.frmFloor_Crunches_Sheet Is Nothing Then
            formTracker.frmFloor_Crunches_Sheet = New Floor_Crunches_Sheet()
        End If
        formTracker.frmFloor_Crunches_Sheet.Show()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        If formTracker.frmLying_Leg_Raises_Sheet Is Nothing Then
            formTracker.frmLying_Leg_Raises_Sheet = New Lying_Leg_Raises_Sheet()
        End If
        formTracker.frmLying_Leg_Raises_Sheet.Show()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The first click builds the form, and later clicks call Show on that same instance.
        If formTracker.frmab_exercises_all Is Nothing Then
            formTracker.frmab_exercises_all = New ab_exercises_all()
        End If
        formTracker.frmab_exercises_all.Show()
    End Sub

End Class
