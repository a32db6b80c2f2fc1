''' <summary>
''' Opens the workout wizard and the three-, four- and five-day muscle-gain forms from one menu item
''' and three buttons. Each handler closes any form its reference already holds, stores a new
''' instance there and shows it, so repeated clicks leave one window per reference.
''' </summary>
Public Class musclegain

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        ' On the first click the reference is Nothing, so Close is skipped and only a new form is
        ' created.
        If frmWorkoutWizard Is Nothing Then

            frmWorkoutWizard = New WorkoutWizard()

        Else
            frmWorkoutWizard.Close()
            frmWorkoutWizard = New WorkoutWizard()
        End If

        frmWorkoutWizard.Show()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If frmthreeday_musclegain Is Nothing Then

            frmthreeday_musclegain = New threeday_musclegain()

        Else

            ' Closing before replacing keeps the earlier window from staying open untracked once
            ' the reference points at the new one.
            frmthreeday_musclegain.Close()
            frmthreeday_musclegain = New threeday_musclegain()

        End If

        frmthreeday_musclegain.Show()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        If frmfourday_musclegain Is Nothing Then

            frmfourday_musclegain = New fourday_musclegain()

        Else

            frmfourday_musclegain.Close()
            frmfourday_musclegain = New fourday_musclegain()

        End If

        frmfourday_musclegain.Show()

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        If frmfiveday_musclegain Is Nothing Then

            frmfiveday_musclegain = New fiveday_musclegain()

        Else

            frmfiveday_musclegain.Close()
            frmfiveday_musclegain = New fiveday_musclegain()

        End If

        frmfiveday_musclegain.Show()

    End Sub

End Class
