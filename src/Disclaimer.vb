''' <summary>
''' Shows a multi-page disclaimer whose pages are overlapping panels switched by bringing one to the
''' front, and its menu item opens a new WorkoutWizard held in formTracker.
''' </summary>
Public Class Disclaimer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        ' Any wizard already held is closed and replaced, so formTracker keeps one open wizard and
        ' it always starts fresh.
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If

        formTracker.frmWorkoutWizard.Show()

    End Sub

    Private Sub next_btn_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles next_btn.Click
        ' Showing a page only raises its panel; the others stay underneath.
        disclaimerp2.BringToFront()
    End Sub

    Private Sub back_btn_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles back_btn.Click
        disclaimerp1.BringToFront()
    End Sub

    ''' <summary>
    ''' PictureBox1 moves forward to page three, while PictureBox2 returns to page two.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        disclaimerp3.BringToFront()
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        disclaimerp2.BringToFront()
    End Sub
End Class
