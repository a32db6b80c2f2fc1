''' <summary>
''' Page two of the lats exercises. Each tap target opens its screen through a shared formTracker
''' field, so each screen is reused once made.
''' </summary>
Public Class Lat_Exercises_Allp2
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
    End Sub
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        'Part of an initiative to minimize use 
        '         of memory resources.If the frmWizard
        '         has NOT already been initiated (opened)
        '         then opened it. Otherwise, first close it, 
        '         then (re)open it. This minimizes memory usage.
        '         Using this code, the application will always 
        '         have but one instance of frmWizard active.
        '         Also, code is smaller and faster using
        '         a namespace to track our active forms. 

        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else
            ' Home differs from the other handlers: an existing main screen is closed and a new
            ' one built, rather than shown again.
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If

        formTracker.frmWorkoutWizard.Show()

    End Sub

    Private Sub Button138_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button138.Click

        ' The demonstration screen is created only on the first tap; later taps show the instance
        ' already stored in formTracker.
        If formTracker.frmMachine_Pullovers Is Nothing Then
            formTracker.frmMachine_Pullovers = New Machine_Pullovers
        End If

        formTracker.frmMachine_Pullovers.Show()

    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click

        ' Page one is reached through the same tracker and is reused if already made.
        If formTracker.frmLat_Exercises_All Is Nothing Then
            formTracker.frmLat_Exercises_All = New Lat_Exercises_All
        End If

        formTracker.frmLat_Exercises_All.Show()
    End Sub

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Worksheet icons follow the same pattern to open the exercise's journal entry.
        If formTracker.frmMachine_Pullovers_Sheet Is Nothing Then
            formTracker.frmMachine_Pullovers_Sheet = New Machine_Pullovers_Sheet
        End If

        formTracker.frmMachine_Pullovers_Sheet.Show()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If formTracker.frmDumbbell_Pullovers Is Nothing Then
            formTracker.frmDumbbell_Pullovers = New Dumbbell_Pullovers
        End If

        formTracker.frmDumbbell_Pullovers.Show()

    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        If formTracker.frmDumbbell_Pullovers_Sheet Is Nothing Then
            formTracker.frmDumbbell_Pullovers_Sheet = New Dumbbell_Pullovers_Sheet
        End If

        formTracker.frmDumbbell_Pullovers_Sheet.Show()
    End Sub
End Class
