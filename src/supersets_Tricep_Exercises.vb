' Serves as a navigation form whose menu item, buttons and picture boxes each open another form.
' Every handler keeps its target form in a variable declared outside this class. Most handlers
' create the form only when that variable is Nothing and then call Show, so repeated clicks reuse
' one instance. Only the menu item closes and replaces its form on each click.
Partial Public Class supersets_Tricep_Exercises
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Unlike the other handlers, this one closes an existing wizard and builds a new instance, so
    ''' each click shows a freshly constructed wizard.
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

    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button138.Click
        ' Created once; later clicks show the same object, keeping whatever state it held.
        If frmCable_Pull_Downs Is Nothing Then
            frmCable_Pull_Downs = New Cable_Pull_Downs
        End If
        frmCable_Pull_Downs.Show()
    End Sub

    Private Sub Button140_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button140.Click
        If frmBarbell_Extensions Is Nothing Then
            frmBarbell_Extensions = New Barbell_Extensions
        End If
        frmBarbell_Extensions.Show()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        If frmReverse_Grip_Pull_Downs_Sheet Is Nothing Then
            frmReverse_Grip_Pull_Downs_Sheet = New Reverse_Grip_Pull_Downs_Sheet
        End If
        frmReverse_Grip_Pull_Downs_Sheet.Show()
    End Sub

    ''' <summary>
    ''' The picture boxes open the sheet forms, while Button140 opens the non-sheet
    ''' Barbell_Extensions form.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        If frmBarbell_Extensions_Sheet Is Nothing Then
            frmBarbell_Extensions_Sheet = New Barbell_Extensions_Sheet
        End If
        frmBarbell_Extensions_Sheet.Show()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If frmTricep_Exercises_All Is Nothing Then
            frmTricep_Exercises_All = New Tricep_Exercises_All
        End If
        frmTricep_Exercises_All.Show()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If frmhelp_supersets Is Nothing Then
            frmhelp_supersets = New help_supersets
        End If
        frmhelp_supersets.Show()
    End Sub
End Class
