''' <summary>
''' Opens other forms from a menu item and three buttons, storing each in a shared variable that
''' later clicks either replace or reuse.
''' </summary>
Public Class shaping_fullbody

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        If frmWorkoutWizard Is Nothing Then
            frmWorkoutWizard = New WorkoutWizard
        Else
            ' The existing wizard is closed and replaced, so each click shows a fresh wizard.
            frmWorkoutWizard.Close()

            frmWorkoutWizard = New WorkoutWizard
        End If

        frmWorkoutWizard.Show()

    End Sub

    Private Sub Button80_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button80.Click

        ' Created only on first click; later clicks reshow the same stored instance, as do the
        ' other two buttons.
        If frmsthreeday Is Nothing Then
            frmsthreeday = New sthreeday

        End If
        frmsthreeday.Show()
    End Sub

    Private Sub Button79_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button79.Click

        If frmsfourday Is Nothing Then
            frmsfourday = New sfourday

        End If
        frmsfourday.Show()

    End Sub

    Private Sub Button78_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button78.Click

        If frmsfiveday Is Nothing Then
            frmsfiveday = New sfiveday

        End If
        frmsfiveday.Show()

    End Sub
End Class
