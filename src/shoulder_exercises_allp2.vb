''' <summary>
''' A Windows Forms page that lets the user jump to other forms: a workout wizard, two shoulder
''' exercises, their sheets, and the shoulder_exercises_all page. Each click handler checks a form
''' variable kept outside this class, creates the target form when that variable is Nothing, then
''' shows it. Because the variables persist between clicks, repeated clicks reuse one instance of
''' each form.
''' </summary>
Public Class shoulder_exercises_allp2

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' InitializeComponent creates the designer controls, which the Handles clauses below are wired
    ''' to.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    ''' <summary>
    ''' Unlike the other handlers, this one always rebuilds the wizard. It closes any existing
    ''' instance first, so each click shows a fresh wizard rather than the earlier one.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If frmWorkoutWizard Is Nothing Then
            frmWorkoutWizard = New WorkoutWizard
        Else
            frmWorkoutWizard.Close()
            frmWorkoutWizard = New WorkoutWizard
        End If
        frmWorkoutWizard.Show()
    End Sub


    ''' <summary>
    ''' The form is created only on the first click, and later clicks show that same instance.
    ''' </summary>
    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button138.Click
        If frmLying_Side_Lateral_Raises Is Nothing Then
            frmLying_Side_Lateral_Raises = New Lying_Side_Lateral_Raises
        End If
        frmLying_Side_Lateral_Raises.Show()
    End Sub

    Private Sub Button140_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button140.Click
        If frmReverse_Dumbbell_Lateral_Raises Is Nothing Then
            frmReverse_Dumbbell_Lateral_Raises = New Reverse_Dumbbell_Lateral_Raises
        End If
        frmReverse_Dumbbell_Lateral_Raises.Show()
    End Sub

    ''' <summary>
    ''' Opens the shoulder_exercises_all page and reuses it in the same create-once way.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        If frmshoulder_exercises_all Is Nothing Then
            frmshoulder_exercises_all = New shoulder_exercises_all
        End If
        frmshoulder_exercises_all.Show()
    End Sub

    ''' <summary>
    ''' Picture boxes 1 and 3 open the sheet forms for the two exercises that Button138 and
    ''' Button140 open.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        If frmLying_Side_Lateral_Raises_Sheet Is Nothing Then
            frmLying_Side_Lateral_Raises_Sheet = New Lying_Side_Lateral_Raises_Sheet
        End If
        frmLying_Side_Lateral_Raises_Sheet.Show()
    End Sub
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        If frmReverse_Dumbbell_Lateral_Raises_Sheet Is Nothing Then
            frmReverse_Dumbbell_Lateral_Raises_Sheet = New Reverse_Dumbbell_Lateral_Raises_Sheet
        End If
        frmReverse_Dumbbell_Lateral_Raises_Sheet.Show()
    End Sub
End Class
