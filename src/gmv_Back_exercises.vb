''' <summary>
''' Acts as a Windows Forms menu for back exercises, where each click handler opens another form.
''' The opened forms are kept in shared fields on formTracker. A handler builds its form only when
''' that field is Nothing, and otherwise shows the instance already stored there. This lets separate
''' screens reach and reuse the same window. The workout wizard menu item works differently: it
''' closes any existing wizard and stores a new one before showing it.
''' </summary>
Public Class gmv_Back_exercises
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.


    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' An existing wizard is closed rather than reused, so every click starts from a brand-new
        ' wizard and drops whatever state the previous instance held.
        If (formTracker.frmWorkoutWizard Is Nothing) Then
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub

    Private Sub Button138_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The form is created on the first click and kept in formTracker, so later clicks call
        ' Show on that same stored instance instead of building another.
        If (formTracker.frmMachine_Pullovers Is Nothing) Then
            formTracker.frmMachine_Pullovers = New Machine_Pullovers
        End If
        formTracker.frmMachine_Pullovers.Show()
        
    End Sub

    Private Sub Button143_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button143.Click
        'Chins
        If (formTracker.frmChins Is Nothing) Then
            formTracker.frmChins = New Chins
        End If
        formTracker.frmChins.Show()
    End Sub

    Private Sub Button142_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button142.Click
        'Seated Cable Rows
        If (formTracker.frmSeated_Cable_Rows Is Nothing) Then
            formTracker.frmSeated_Cable_Rows = New Seated_Cable_Rows
        End If
        formTracker.frmSeated_Cable_Rows.Show()
    End Sub

    Private Sub Button140_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Reverse Grip Barbell Rows
        If (formTracker.frmReverse_Grip_Barbell_Rows Is Nothing) Then
            formTracker.frmReverse_Grip_Barbell_Rows = New Reverse_Grip_Barbell_Rows
        End If
        formTracker.frmReverse_Grip_Barbell_Rows.Show()
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Machine Pullovers - worksheet
        If (formTracker.frmMachine_Pullovers_Sheet Is Nothing) Then
            formTracker.frmMachine_Pullovers_Sheet = New Machine_Pullovers_Sheet
        End If
        formTracker.frmMachine_Pullovers_Sheet.Show()
    End Sub

    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Reverse Grip Barbell Rows Worksheet
        If (formTracker.frmReverse_Grip_Barbell_Rows_Sheet Is Nothing) Then
            formTracker.frmReverse_Grip_Barbell_Rows_Sheet = New Reverse_Grip_Barbell_Rows_Sheet
        End If
        formTracker.frmReverse_Grip_Barbell_Rows_Sheet.Show()
    End Sub

    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        'Seated Cable Rows - worksheet
        If (formTracker.frmSeated_Cable_Rows_Sheet Is Nothing) Then
            formTracker.frmSeated_Cable_Rows_Sheet = New Seated_Cable_Rows_Sheet
        End If
        formTracker.frmSeated_Cable_Rows_Sheet.Show()
    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        'Chins - worksheet
        If (formTracker.frmChins_Sheet Is Nothing) Then
            formTracker.frmChins_Sheet = New Chins_Sheet
        End If
        formTracker.frmChins_Sheet.Show()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Show All 'Lats' Exercises
        If (formTracker.frmLat_Exercises_All Is Nothing) Then
            formTracker.frmLat_Exercises_All = New Lat_Exercises_All
        End If
        formTracker.frmLat_Exercises_All.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'Show All Midback Exercises
        If (formTracker.frmMidback_Exercises_All Is Nothing) Then
            formTracker.frmMidback_Exercises_All = New Midback_Exercises_All
        End If
        formTracker.frmMidback_Exercises_All.Show()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Help follows the same pattern: it is built when the field is Nothing and then shown
        ' again on each later click.
        If formTracker.frmhelp_gmv Is Nothing Then
            formTracker.frmhelp_gmv = New help_gmv
        End If
        formTracker.frmhelp_gmv.Show()

    End Sub

End Class
