''' <summary>
''' Navigation form for calf exercises, where each click handler opens another form kept in a form
''' variable. The buttons and picture boxes create their target only while its variable is Nothing,
''' then call Show, so repeated clicks show the same instance again. The menu item instead closes
''' any existing workout wizard and always shows a newly created one.
''' </summary>
Public Class supersets_calf_exercises

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' MyBase.New must run before InitializeComponent so the base Form exists before the designer
    ''' adds controls to it.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call below

    End Sub

#End Region


    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If frmWorkoutWizard Is Nothing Then
            frmWorkoutWizard = New WorkoutWizard
        Else
            ' Closing the old wizard before replacing it discards its state, so every menu click
            ' starts the wizard afresh.
            frmWorkoutWizard.Close()
            frmWorkoutWizard = New WorkoutWizard
        End If
        frmWorkoutWizard.Show()
    End Sub

    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button138.Click
        ' Only the first click creates the form; later clicks reuse that instance.
        If frmStanding_Calf_Raises Is Nothing Then
            frmStanding_Calf_Raises = New Standing_Calf_Raises
        End If
        frmStanding_Calf_Raises.Show()
    End Sub

    Private Sub Button140_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button140.Click
        If frmSeated_Calf_Raises Is Nothing Then
            frmSeated_Calf_Raises = New Seated_Calf_Raises
        End If
        frmSeated_Calf_Raises.Show()
    End Sub

    ''' <summary>
    ''' Picture boxes open the sheet forms with the same create-once-then-show pattern.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        If frmStanding_Calf_Raises_Sheet Is Nothing Then
            frmStanding_Calf_Raises_Sheet = New Standing_Calf_Raises_Sheet
        End If
        frmStanding_Calf_Raises_Sheet.Show()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        If frmSeated_Calf_Raises_Sheet Is Nothing Then
            frmSeated_Calf_Raises_Sheet = New Seated_Calf_Raises_Sheet
        End If
        frmSeated_Calf_Raises_Sheet.Show()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If frmcalf_exercises_all Is Nothing Then
            frmcalf_exercises_all = New calf_exercises_all
        End If
        frmcalf_exercises_all.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If frmhelp_supersets Is Nothing Then
            frmhelp_supersets = New help_supersets
        End If
        frmhelp_supersets.Show()
    End Sub
End Class
