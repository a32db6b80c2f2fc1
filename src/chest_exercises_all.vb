''' <summary>
''' Chest exercise list, page 1. Each exercise button opens its demonstration and the icon in the
''' same row opens its journal sheet. Screens are kept in formTracker, so each is created once and
''' shown again on later taps.
''' </summary>
Public Class chest_exercises_all
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    ''' <summary>
    ''' Unlike the other handlers, Home never reuses the cached main screen. An existing one is
    ''' closed and replaced with a new instance, so it always opens fresh.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If formTracker.frmWorkoutWizard Is Nothing Then 'if form does not exist
            formTracker.frmWorkoutWizard = New WorkoutWizard 'create it
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If

        formTracker.frmWorkoutWizard.Show()
    End Sub

    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button138.Click
        If formTracker.frmbenchPress Is Nothing Then 'if form does not exist
            formTracker.frmbenchPress = New benchPress 'create it
        End If

        formTracker.frmbenchPress.Show()
    End Sub

    ''' <summary>
    ''' Button143 is disabled in the designer, so this handler does not run until it is enabled. Its
    ''' worksheet icon, PictureBox5, stays active.
    ''' </summary>
    Private Sub Button143_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button143.Click
        If formTracker.frmdeclineBenchPress Is Nothing Then 'if form does not exist
            formTracker.frmdeclineBenchPress = New declineBenchPress 'create it
        End If

        formTracker.frmdeclineBenchPress.Show()
    End Sub

    Private Sub Button142_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button142.Click
        If formTracker.frmflyes Is Nothing Then 'if form does not exist
            formTracker.frmflyes = New flyes 'create it
        End If

        formTracker.frmflyes.Show()
    End Sub

    ''' <summary>
    ''' Button140 is disabled in the designer, so this runs only once it is enabled. PictureBox3
    ''' still opens its sheet.
    ''' </summary>
    Private Sub Button140_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button140.Click
        If formTracker.frmInclineBenchPress Is Nothing Then 'if form does not exist
            formTracker.frmInclineBenchPress = New InclineBenchPress 'create it
        End If

        formTracker.frmInclineBenchPress.Show()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If formTracker.frmCable_Crossovers Is Nothing Then 'if form does not exist
            formTracker.frmCable_Crossovers = New Cable_Crossovers 'create it
        End If

        formTracker.frmCable_Crossovers.Show()
    End Sub

    ''' <summary>
    ''' Nothing here hides this form, so page 1 stays open beneath page 2.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        If formTracker.frmchest_exercises_all_p2 Is Nothing Then 'if form does not exist
            formTracker.frmchest_exercises_all_p2 = New chest_exercises_all_p2 'create it
        End If

        formTracker.frmchest_exercises_all_p2.Show()
    End Sub

    ''' <summary>
    ''' Icons pair with rows by position, not by name number. PictureBox1 at y 96 sits beside Bench
    ''' Press, and PictureBox3 to PictureBox6 follow down the list.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        If formTracker.frmBench_Press_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmBench_Press_Sheet = New Bench_Press_Sheet 'create it
        End If

        formTracker.frmBench_Press_Sheet.Show()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        If formTracker.frmIncline_Bench_Press_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmIncline_Bench_Press_Sheet = New Incline_Bench_Press_Sheet 'create it
        End If

        formTracker.frmIncline_Bench_Press_Sheet.Show()
    End Sub

    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        If formTracker.frmDumbbell_Flyes_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmDumbbell_Flyes_Sheet = New Dumbbell_Flyes_Sheet 'create it
        End If

        formTracker.frmDumbbell_Flyes_Sheet.Show()
    End Sub

    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        If formTracker.frmDecline_Bench_Press_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmDecline_Bench_Press_Sheet = New Decline_Bench_Press_Sheet 'create it
        End If

        formTracker.frmDecline_Bench_Press_Sheet.Show()
    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        If formTracker.frmCable_Crossovers_Sheet Is Nothing Then 'if form does not exist
            formTracker.frmCable_Crossovers_Sheet = New Cable_Crossovers_Sheet 'create it
        End If

        formTracker.frmCable_Crossovers_Sheet.Show()
    End Sub

End Class
