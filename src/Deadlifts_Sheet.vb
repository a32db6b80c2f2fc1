' Runs a data-entry form for three lines of an exercise, each line holding a set number, a weight
' and a rep count, typed with picture-box buttons instead of the keyboard. Ten digit buttons
' append to whichever of the nine text boxes has focus, and one button moves focus around the
' boxes in a fixed ring. A clear button empties the focused box on its first press and every box
' on a second press in a row, tracked by the shared clrcounter flag. The save button writes one
' row per line to the workout_ppc table of a SQL Server Compact file, then clears the form and
' either keeps it open or hides it. Changes of the check box alternate between autofill, which
' reads the newest date's rows for the exercise back into the boxes, and clearing them.
Imports System.Data.SqlServerCe

Public Class Deadlifts_Sheet

    ''' <summary>
    ''' Entry point: Application.Run shows a new instance of this form and returns only when that
    ''' form closes, so Me.Hide in the save handler does not end it.
    ''' </summary>
    Shared Sub Main()
        System.Windows.Forms.Application.Run(New Deadlifts_Sheet)
    End Sub

    'HOME Menu Option
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Any wizard form already held in formTracker is closed and replaced before showing, so
        ' each press shows a newly built WorkoutWizard. This handler neither closes nor hides the
        ' current form.
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub

    'Set cursor focus to TextBox1 when form loads
    Private Sub Deadlifts_Sheet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Focus()
    End Sub

    'POPULATE TEXTBOX CONTROLS WITH NUMBERS
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Any digit press disarms the clear button, so the full clear in PictureBox12_Clicked
        ' needs two clear presses in a row with no digit between them.
        clrcounter = 0
        ' Only one control holds focus at a time, so at most one of these nine blocks runs. If no
        ' text box has focus, the press only resets clrcounter. Each block repeats the same steps
        ' for a different box and its Integer mirror.
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "1"
            ' The Text string is converted to a number for this test. A value above 10000 restarts
            ' the box with just the new digit: "1000" & "1" gives "10001", which is over, so the
            ' box becomes "1". "1000" & "0" gives "10000", which is not over and stays. After any
            ' digit press the box therefore holds at most 10000.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If
            ' The Integer mirror is refreshed from the text after every digit, so a leading zero
            ' drops out here: "05" is stored as 5.
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "1"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "1"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "1"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "1"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "1"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "1"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "1"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "1"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "1"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "1"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "1"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "1"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "1"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "1"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "1"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "1"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' The same steps as PictureBox1_Clicked with the digit 2: append to the focused box, restart
    ''' it at "2" if the result is over 10000, then refresh that box's Integer mirror.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "2"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "2"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "2"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "2"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "2"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "2"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "2"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "2"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "2"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "2"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "2"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "2"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "2"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "2"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "2"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "2"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "2"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "2"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' The same steps with the digit 3. For example, "9999" &amp; "3" gives "99993", which is over
    ''' 10000, so the box restarts as "3".
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "3"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "3"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "3"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "3"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "3"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "3"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "3"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "3"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "3"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "3"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "3"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "3"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "3"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "3"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "3"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "3"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "3"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "3"
            End If
            textbox9Value = TextBox9.Text
        End If

    End Sub
    ''' <summary>
    ''' The same steps with the digit 4. For example, "250" &amp; "4" gives "2504", which is under
    ''' the limit and is kept.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "4"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "4"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "4"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "4"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "4"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "4"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "4"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "4"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "4"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "4"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "4"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "4"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "4"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "4"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "4"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "4"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "4"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "4"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' The same steps with the digit 5, including the restart at "5" when the appended value
    ''' exceeds 10000.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "5"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "5"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "5"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "5"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "5"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "5"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "5"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "5"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "5"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "5"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "5"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "5"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "5"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "5"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "5"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "5"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "5"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "5"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' The same steps with the digit 6, including the restart at "6" when the appended value
    ''' exceeds 10000.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "6"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "6"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "6"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "6"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "6"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "6"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "6"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "6"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "6"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "6"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "6"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "6"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "6"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "6"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "6"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "6"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "6"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "6"
            End If
            textbox9Value = TextBox9.Text
        End If

    End Sub
    ''' <summary>
    ''' The same steps with the digit 7, including the restart at "7" when the appended value
    ''' exceeds 10000.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "7"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "7"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "7"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "7"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "7"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "7"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "7"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "7"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "7"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "7"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "7"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "7"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "7"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "7"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "7"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "7"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "7"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "7"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' The same steps with the digit 8, including the restart at "8" when the appended value
    ''' exceeds 10000.
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "8"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "8"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "8"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "8"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "8"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "8"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "8"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "8"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "8"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "8"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "8"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "8"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "8"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "8"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "8"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "8"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "8"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "8"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' The same steps with the digit 9, including the restart at "9" when the appended value
    ''' exceeds 10000.
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "9"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "9"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "9"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "9"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "9"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "9"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "9"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "9"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "9"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "9"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "9"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "9"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "9"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "9"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "9"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "9"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "9"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "9"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' The same steps with the digit 0. An empty box becomes "0", and a leading zero stays in the
    ''' text: a later 7 shows "07" while the mirror holds 7. "1000" &amp; "0" gives "10000", which
    ''' stays, but "10000" &amp; "0" gives "100000", which restarts the box at "0".
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "0"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "0"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "0"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "0"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "0"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "0"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "0"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "0"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "0"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "0"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "0"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "0"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "0"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "0"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "0"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "0"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "0"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "0"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub
    'END- POPULATE TEXTBOX CONTROLS WITH NUMBERS

    'BEGIN- CLEAR TEXTBOX
    'Clear Text Controls
    Dim textbox1Value As Integer
    ''' <summary>
    ''' Together with textbox1Value above, these Integer fields mirror the nine boxes in grid order,
    ''' with TextBox4b and TextBox7b in the fourth and seventh places. Digit presses, the clear
    ''' paths and the save handler write them, and the save handler copies them into the exSet,
    ''' exWeight and exReps fields. autofill writes the boxes but not these fields. Saving does not
    ''' depend on them matching, because PictureBox13_Clicked rereads every box first.
    ''' </summary>
    Dim textbox2Value As Integer
    Dim textbox3Value As Integer
    Dim textbox4bValue As Integer
    Dim textbox5Value As Integer
    Dim textbox6Value As Integer
    Dim textbox7bValue As Integer
    Dim textbox8Value As Integer
    Dim textbox9Value As Integer
    ''' <summary>
    ''' Clear-button state. At 0, the next clear press empties only the focused box. At 1, the
    ''' previous press emptied a box and the next press empties all nine. Digit presses and each
    ''' box's GotFocus set it back to 0.
    ''' </summary>
    Dim clrcounter As Integer = 0

    ''' <summary>
    ''' Two-stage clear. The first press empties the focused box and sets clrcounter to 1. A second
    ''' press, with no digit or focus change between, empties all nine boxes and zeroes every
    ''' mirror. With no box focused and clrcounter at 0, a press does nothing.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click

        ' The full clear is tested before the single-box clear, so a press with clrcounter at 1
        ' clears everything instead of only re-arming.
        If clrcounter = 1 Then
            TextBox1.Text = ""
            textbox1Value = 0
            TextBox2.Text = ""
            textbox2Value = 0
            TextBox3.Text = ""
            textbox3Value = 0
            TextBox4b.Text = ""
            textbox4bValue = 0
            TextBox5.Text = ""
            textbox5Value = 0
            TextBox6.Text = ""
            textbox6Value = 0
            TextBox7b.Text = ""
            textbox7bValue = 0
            TextBox8.Text = ""
            textbox8Value = 0
            TextBox9.Text = ""
            textbox9Value = 0
            clrcounter = 0
            ' Focusing TextBox1 fires its GotFocus handler, which sets clrcounter to 0. If
            ' TextBox1 then reports focus, the block below runs on it and sets clrcounter back to
            ' 1, so another press right away clears all boxes again.
            TextBox1.Focus()
        End If
        ' Single-box stage: only the focused box is emptied and its mirror zeroed, and the flag is
        ' armed for a full clear on the next press.
        If TextBox1.Focused Then
            TextBox1.Text = ""
            textbox1Value = 0
            clrcounter = 1
        End If
        If TextBox2.Focused Then
            TextBox2.Text = ""
            textbox2Value = 0
            clrcounter = 1
        End If
        If TextBox3.Focused Then
            TextBox3.Text = ""
            textbox3Value = 0
            clrcounter = 1
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = ""
            textbox4bValue = 0
            clrcounter = 1
        End If
        If TextBox5.Focused Then
            TextBox5.Text = ""
            textbox5Value = 0
            clrcounter = 1
        End If
        If TextBox6.Focused Then
            TextBox6.Text = ""
            textbox6Value = 0
            clrcounter = 1
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = ""
            textbox7bValue = 0
            clrcounter = 1
        End If
        If TextBox8.Focused Then
            TextBox8.Text = ""
            textbox8Value = 0
            clrcounter = 1
        End If
        If TextBox9.Focused Then
            TextBox9.Text = ""
            textbox9Value = 0
            clrcounter = 1
        End If

    End Sub
    'End- CLEAR TEXTBOX

    'Make clrcounter code inactive when textbox status changes
    Private Sub TextBox1_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        ' Each of these nine GotFocus handlers disarms a pending full clear. Moving to another
        ' box, by tapping it or with the cycle button, therefore makes the next clear press act on
        ' one box again.
        clrcounter = 0
    End Sub
    Private Sub TextBox2_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus
        clrcounter = 0
    End Sub
    Private Sub TextBox3_focued(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.GotFocus
        clrcounter = 0
    End Sub
    Private Sub TextBox4b_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4b.GotFocus
        clrcounter = 0
    End Sub
    Private Sub TextBox5_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.GotFocus
        clrcounter = 0
    End Sub
    Private Sub TextBox6_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox6.GotFocus
        clrcounter = 0
    End Sub
    Private Sub TextBox7b_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox7b.GotFocus
        clrcounter = 0
    End Sub
    Private Sub TextBox8_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox8.GotFocus
        clrcounter = 0
    End Sub
    Private Sub TextBox9_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox9.GotFocus
        clrcounter = 0
    End Sub

    'BEGIN- CYCLE THROUGH TEXTBOX CONTROLS
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        'When textbox1 has focus/ cursor set focus to textbox2
        Dim counter1 As Integer = 0
        ' counter1 allows only one move per press. After TextBox2.Focus() runs, TextBox2 reports
        ' focus; without the flag, the next block would move on to TextBox3, and so on down the
        ' chain. The order is TextBox1, 2, 3, 4b, 5, 6, 7b, 8, 9 and back to 1. With no box
        ' focused, nothing moves.
        If TextBox1.Focused And counter1 = 0 Then
            TextBox2.Focus()
            counter1 = 1
        End If
        If TextBox2.Focused And counter1 = 0 Then
            TextBox3.Focus()
            counter1 = 1
        End If
        If TextBox3.Focused And counter1 = 0 Then
            TextBox4b.Focus()
            counter1 = 1
        End If
        If TextBox4b.Focused And counter1 = 0 Then
            TextBox5.Focus()
            counter1 = 1
        End If
        If TextBox5.Focused And counter1 = 0 Then
            TextBox6.Focus()
            counter1 = 1
        End If
        If TextBox6.Focused And counter1 = 0 Then
            TextBox7b.Focus()
            counter1 = 1
        End If
        If TextBox7b.Focused And counter1 = 0 Then
            TextBox8.Focus()
            counter1 = 1
        End If
        If TextBox8.Focused And counter1 = 0 Then
            TextBox9.Focus()
            counter1 = 1
        End If
        ' The last box wraps back to the first. This test comes last, so focus that an earlier
        ' block moved onto TextBox9 is stopped by counter1 and does not wrap straight around to
        ' TextBox1.
        If TextBox9.Focused And counter1 = 0 Then
            TextBox1.Focus()
            counter1 = 1
        End If
    End Sub
    'END- CYCLE THROUGH TEXTBOX CONTROLS

    'BEGIN- SAVE PERFORMED SETS
    Private savecounter As Integer = 0
    ''' <summary>
    ''' These fields hold the values bound to the insert parameters. Only PictureBox13_Clicked sets
    ''' them, apart from thisexercise, which autofill also writes, and each save sets them again
    ''' before use.
    ''' </summary>
    Private user_name As String
    Private workout_date As Date
    Private thisexercise As String
    Private exSet1 As Integer 'Deadlifts set number
    Private exWeight1 As Integer 'Deadlifts weight
    Private exReps1 As Integer 'Deadlifts reps
    Private exSet2 As Integer 'Deadlifts set number
    Private exWeight2 As Integer 'Deadlifts weight
    Private exReps2 As Integer 'Deadlifts reps
    Private exSet3 As Integer 'Deadlifts set number
    Private exWeight3 As Integer 'Deadlifts weight
    Private exReps3 As Integer 'Deadlifts reps
    ''' <summary>
    ''' Flips between 0 and 1 on every state change of CheckBox1. At 0 the change calls autofill; at
    ''' 1 it clears the boxes. It counts changes instead of reading CheckState.
    ''' </summary>
    Private checkboxcounter As Integer = 0

    ''' <summary>
    ''' Save handler. It turns the nine boxes into Integers, inserts one row per line, then asks
    ''' whether more sets follow. Empty boxes are stored as 0, so a save where every insert succeeds
    ''' always adds exactly three rows, even for lines left blank.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        'Begin- Text Controls saving features
        If savecounter = 0 Then
            ' savecounter guards the body. It is 1 from here until an insert fails with a
            ' SqlCeException or the handler ends, and while it is 1 a press skips the whole body.
            savecounter = 1


            'Deadlifts Audit Set 1
            If TextBox1.Text = "" Then
                ' Assigning the number 0 to Text stores "0". An empty box is therefore saved as 0,
                ' and it still shows "0" if the insert fails and the form stays as it is.
                TextBox1.Text = 0
            End If

            If TextBox2.Text = "" Then
                TextBox2.Text = 0
            End If

            If TextBox3.Text = "" Then
                TextBox3.Text = 0
            End If

            'Deadlifts Audit Set 2
            If TextBox4b.Text = "" Then
                TextBox4b.Text = 0
            End If

            If TextBox5.Text = "" Then
                TextBox5.Text = 0
            End If

            If TextBox6.Text = "" Then
                TextBox6.Text = 0
            End If

            'Deadlifts Audit Set 3
            If TextBox7b.Text = "" Then
                TextBox7b.Text = 0
            End If

            If TextBox8.Text = "" Then
                TextBox8.Text = 0
            End If

            If TextBox9.Text = "" Then
                TextBox9.Text = 0
            End If

            ' Each box's text is converted to Integer here. A box that was empty already reads "0"
            ' from the steps above.
            textbox1Value = TextBox1.Text
            textbox2Value = TextBox2.Text
            textbox3Value = TextBox3.Text
            textbox4bValue = TextBox4b.Text
            textbox5Value = TextBox5.Text
            textbox6Value = TextBox6.Text
            textbox7bValue = TextBox7b.Text
            textbox8Value = TextBox8.Text
            textbox9Value = TextBox9.Text
            'End- Text Controls saving features


            exSet1 = textbox1Value
            exWeight1 = textbox2Value
            exReps1 = textbox3Value

            ' Each line of three boxes makes one row: TextBox4b, 5 and 6 give the second line's
            ' set number, weight and reps. TextBox1 to 3 do the same for the first line, and
            ' TextBox7b, 8 and 9 for the third.
            exSet2 = textbox4bValue
            exWeight2 = textbox5Value
            exReps2 = textbox6Value

            exSet3 = textbox7bValue
            exWeight3 = textbox8Value
            exReps3 = textbox9Value


            '---------------------------------------------------------
            'SQL Command
            'Variables for sql command
            exSet1 = textbox1Value
            ' These are the same values assigned just above. The three inserts read these nine
            ' fields, not the boxes.
            exWeight1 = textbox2Value
            exReps1 = textbox3Value

            exSet2 = textbox4bValue
            exWeight2 = textbox5Value
            exReps2 = textbox6Value

            exSet3 = textbox7bValue
            exWeight3 = textbox8Value
            exReps3 = textbox9Value

            ' Date.Today has no time part. Every row saved on the same day carries the same date
            ' value, so autofill's ORDER BY tells that day's saves apart by exercise_id.
            workout_date = Date.Today

            Dim msgresult As MsgBoxResult
            Dim myconnection As SqlCeConnection

            Dim exercise_date As Date = workout_date
            ' Every row is stored with this fixed user_name literal and the exercise name
            ' "Deadlifts", which is the same name autofill filters on.
            user_name = "xxx"
            thisexercise = "Deadlifts"
            myconnection = Nothing

            Try

                'SET #1------------------------------------------
                myconnection = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
                ' All three commands come from one connection. It is opened once before the first
                ' insert and stays open for the other two; the Finally block closes it.
                Dim mysqlcommand1 As SqlCeCommand = myconnection.CreateCommand()
                Dim mysqlcommand2 As SqlCeCommand = myconnection.CreateCommand()
                Dim mysqlcommand3 As SqlCeCommand = myconnection.CreateCommand()

                '-----------------------------------
                ' Set the parameters of the command
                mysqlcommand1.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                ' The parameters are added in the same order as the columns and ? markers of the
                ' statement. Their names are then used to set the values below.
                mysqlcommand1.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                mysqlcommand1.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                mysqlcommand1.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                mysqlcommand1.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                mysqlcommand1.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                mysqlcommand1.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                '-----------------------------------

                'Set the parameter values of the command.
                mysqlcommand1.Parameters("user_name").Value = user_name
                ' All three rows get the same workout_date, which is how autofill later groups
                ' them as one day.
                mysqlcommand1.Parameters("date").Value = workout_date
                mysqlcommand1.Parameters("exercise").Value = thisexercise
                mysqlcommand1.Parameters("set_number").Value = exSet1
                mysqlcommand1.Parameters("weight").Value = exWeight1
                mysqlcommand1.Parameters("reps").Value = exReps1

                '-----------------------------------
                myconnection.Open()
                ' The connection is opened only here, after the first command is built. Commands
                ' two and three run on the connection that is already open.
                mysqlcommand1.ExecuteNonQuery()

                'SET #2------------------------------------------
                '-----------------------------------
                ' Set the parameters of the command
                mysqlcommand2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                ' No transaction wraps the three inserts. If this insert or the third one fails,
                ' the rows already inserted stay in the table. The Catch block still reports the
                ' sets as not saved and leaves the boxes as they are.
                mysqlcommand2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                mysqlcommand2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                mysqlcommand2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                mysqlcommand2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                mysqlcommand2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                mysqlcommand2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                '-----------------------------------

                'Set the parameter values of the command.
                mysqlcommand2.Parameters("user_name").Value = user_name
                ' Same user, date and exercise as the first row; only the line's three numbers
                ' differ.
                mysqlcommand2.Parameters("date").Value = workout_date
                mysqlcommand2.Parameters("exercise").Value = thisexercise
                mysqlcommand2.Parameters("set_number").Value = exSet2
                mysqlcommand2.Parameters("weight").Value = exWeight2
                mysqlcommand2.Parameters("reps").Value = exReps2

                '-----------------------------------

                mysqlcommand2.ExecuteNonQuery()

                'SET #3------------------------------------------
                '-----------------------------------
                ' Set the parameters of the command
                mysqlcommand3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                ' The third line is built the same way from exSet3, exWeight3 and exReps3.
                mysqlcommand3.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                mysqlcommand3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                mysqlcommand3.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                mysqlcommand3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                mysqlcommand3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                mysqlcommand3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                '-----------------------------------

                'Set the parameter values of the command.
                mysqlcommand3.Parameters("user_name").Value = user_name
                mysqlcommand3.Parameters("date").Value = workout_date
                mysqlcommand3.Parameters("exercise").Value = thisexercise
                mysqlcommand3.Parameters("set_number").Value = exSet3
                mysqlcommand3.Parameters("weight").Value = exWeight3
                mysqlcommand3.Parameters("reps").Value = exReps3

                '-----------------------------------

                mysqlcommand3.ExecuteNonQuery()


            Catch err As SqlCeException
                ' Only SqlCeException is handled here. The error text is shown and savecounter is
                ' reset so the button works again. Exit Sub then skips the confirmation and the
                ' clearing, so the entered values remain for another try. Finally still runs
                ' before the exit.
                MsgBox("Your " + thisexercise + " sets could not be saved. " + err.Message, , "Workout Wizard")
                savecounter = 0
                Exit Sub
            Finally
                ' Closes the connection whether all inserts succeeded or a SqlCeException ended
                ' them.
                If myconnection.State = ConnectionState.Open Then
                    myconnection.Close()
                End If
            End Try
            ' Reached only after all three inserts succeed. The message box is modal, so the
            ' clearing below waits for the answer. The YesNo style returns only Yes or No, so
            ' exactly one of the two blocks below runs.
            msgresult = MsgBox("Your " + thisexercise + " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")

            If msgresult = MsgBoxResult.Yes Then
                ' User chose Yes.
                TextBox1.Text = ""
                textbox1Value = 0
                TextBox2.Text = ""
                textbox2Value = 0
                TextBox3.Text = ""
                textbox3Value = 0
                TextBox4b.Text = ""
                textbox4bValue = 0
                TextBox5.Text = ""
                textbox5Value = 0
                TextBox6.Text = ""
                textbox6Value = 0
                TextBox7b.Text = ""
                textbox7bValue = 0
                TextBox8.Text = ""
                textbox8Value = 0
                TextBox9.Text = ""
                textbox9Value = 0
                ' If CheckBox1 was checked, this change fires CheckBox1_CheckStateChanged. When
                ' checkboxcounter is 1, that handler clears the boxes again, focuses TextBox1 and
                ' sets the counter to 0, so the next change recalls history again. If the box was
                ' already unchecked, no event fires.
                CheckBox1.CheckState = CheckState.Unchecked
                TextBox1.Focus()
            End If
            If msgresult = MsgBoxResult.No Then
                ' User chose No.
                TextBox1.Text = ""
                textbox1Value = 0
                TextBox2.Text = ""
                textbox2Value = 0
                TextBox3.Text = ""
                textbox3Value = 0
                TextBox4b.Text = ""
                textbox4bValue = 0
                TextBox5.Text = ""
                textbox5Value = 0
                TextBox6.Text = ""
                textbox6Value = 0
                TextBox7b.Text = ""
                textbox7bValue = 0
                TextBox8.Text = ""
                textbox8Value = 0
                TextBox9.Text = ""
                textbox9Value = 0
                CheckBox1.CheckState = CheckState.Unchecked
                ' Hide keeps this form object and its fields alive, and Application.Run in Main
                ' goes on running.
                Me.Hide()
            End If
            ' Re-enables the save button after either answer.
            savecounter = 0
        End If

    End Sub
    'END- SAVE PERFORMED SETS


    'BEGIN- RECALL LAST SESSION
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged

        ' At 0, the change loads the newest saved lines through autofill and moves the counter to
        ' 1. At 1, it empties all nine boxes and their mirrors, focuses TextBox1 and sets the
        ' counter back to 0.
        If checkboxcounter = 0 Then
            autofill()
            checkboxcounter = checkboxcounter + 1
        Else

            TextBox1.Text = ""
            textbox1Value = 0
            TextBox2.Text = ""
            textbox2Value = 0
            TextBox3.Text = ""
            textbox3Value = 0
            TextBox4b.Text = ""
            textbox4bValue = 0
            TextBox5.Text = ""
            textbox5Value = 0
            TextBox6.Text = ""
            textbox6Value = 0
            TextBox7b.Text = ""
            textbox7bValue = 0
            TextBox8.Text = ""
            textbox8Value = 0
            TextBox9.Text = ""
            textbox9Value = 0
            TextBox1.Focus()
            checkboxcounter = 0

        End If

    End Sub

    ''' <summary>
    ''' Clears the boxes and the slots, then reads the rows of the newest date for the exercise. Up
    ''' to three of those rows go into the SET, WEIGHT and REPS slots, and the slots are copied into
    ''' the boxes, with 0 shown as blank. It writes the boxes only; the Integer mirrors keep their
    ''' old values. Being Public, it can also be called from outside the form.
    ''' </summary>
    Public Sub autofill()
        Dim cmd As SqlCeCommand
        Dim sqlcon As SqlCeConnection
        Dim mydatareader As SqlCeDataReader
        ' counter numbers the rows read, starting at 1. After the loop it is one more than the
        ' number of newest-date rows read, so it is still 1 only when no row came back.
        Dim counter As Integer = 1
        ' Sets the shared thisexercise field, which the save handler also writes, and binds it
        ' below as the query filter.
        thisexercise = "Deadlifts"

        'clear former values
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""
        ' The slots are reset so that any line without a matching row stays 0 and shows blank.
        SET1 = 0 : WEIGHT1 = 0 : REPS1 = 0
        SET2 = 0 : WEIGHT2 = 0 : REPS2 = 0
        SET3 = 0 : WEIGHT3 = 0 : REPS3 = 0
        'end clear former values

        'create new connection 
        sqlcon = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        ' The connection opens outside any Try, so a failure to open it or to run the query
        ' propagates to the caller.
        sqlcon.Open()
        'end create new connection 

        Dim dbasequery As String
        ' Only the exercise is filtered, so rows of every user_name match. The 0, 0, 0 rows stored
        ' for rows left empty are read too. Rows come newest date first and, within a date, newest
        ' row first. Only rows of the latest date are used. If one day holds two saves, each with
        ' set numbers 1, 2 and 3, the three slots get the second save's sets 1, 2 and 3.
        dbasequery = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        dbasequery = dbasequery + "(exercise = ?"
        dbasequery = dbasequery + ")  ORDER BY date DESC,exercise_id DESC"

        ' The exercise name is bound with the same NChar type and size 35 that the save handler
        ' uses for the exercise column.
        cmd = New SqlCeCommand(dbasequery, sqlcon)
        cmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        cmd.Parameters("exercise").Value = thisexercise
        mydatareader = cmd.ExecuteReader
        ' Only the first three rows of the latest date are used; reading stops at an older date.
        ' A NULL in set_number, weight or reps would fail the conversion to Integer.
        Dim lastdate As Object = Nothing
        ' Example: if exercise_id grows with each insert, one save on the newest date of lines (1,
        ' 100, 5), (2, 120, 5) and (3, 140, 3) is read as (3, 140, 3) first. That row fills SET3,
        ' WEIGHT3 and REPS3. (2, 120, 5) is row 2 and fills the middle slots, and (1, 100, 5) is
        ' row 3 and fills SET1, WEIGHT1 and REPS1. Each line thus returns to the box row it was
        ' saved from.
        Do While mydatareader.Read()
            If counter = 1 Then
                ' The first row's date becomes the value every later row is compared with.
                ' lastdate is read only from the second row on, after this line has set it.
                lastdate = mydatareader.Item("date")
            ElseIf Not lastdate.Equals(mydatareader.Item("date")) Then
                ' A row with any other date ends the loop before it touches the slots or the
                ' counter.
                Exit Do
            End If
            ' Row numbers map to slots in reverse: row 1 goes to the third line and row 3 to the
            ' first. With only two rows on the newest date, rows 1 and 2 fill the third and second
            ' lines, and the first line's slots stay 0, so TextBox1 to 3 show blank. A fourth or
            ' later row on the same date matches no branch and is skipped.
            If counter = 3 Then
                SET1 = mydatareader.Item("set_number")
                WEIGHT1 = mydatareader.Item("weight")
                REPS1 = mydatareader.Item("reps")
            ElseIf counter = 2 Then
                SET2 = mydatareader.Item("set_number")
                WEIGHT2 = mydatareader.Item("weight")
                REPS2 = mydatareader.Item("reps")
            ElseIf counter = 1 Then
                SET3 = mydatareader.Item("set_number")
                WEIGHT3 = mydatareader.Item("weight")
                REPS3 = mydatareader.Item("reps")
            End If
            ' counter grows for every row of the newest date, whether a slot takes it or not.
            counter = counter + 1
        Loop
        ' The reader and the connection are closed before the boxes are filled; the boxes are
        ' filled from the slots alone.
        mydatareader.Close()
        'make sure database is closed
        sqlcon.Close()
        'end ensure database is closed


        'send message alert if arrays empty
        If counter = 1 Then
            ' No row read counts as no entry.
            MsgBox("Sorry, There are no entries to display for this exercise.", , "Workout Wizard")
        End If
        'BEGIN _ POPULATE FORM

        'Load textbox1 with last value
        TextBox1.Text = SET1
        ' The Integer is written to Text and then compared back as a number. A 0 slot, whether
        ' from a missing row or from a 0, 0, 0 row stored for an empty line, leaves the box blank,
        ' as it looks before any entry.
        If TextBox1.Text = 0 Then
            TextBox1.Text = ""
        End If
        TextBox2.Text = WEIGHT1
        If TextBox2.Text = 0 Then
            TextBox2.Text = ""
        End If
        TextBox3.Text = REPS1
        If TextBox3.Text = 0 Then
            TextBox3.Text = ""
        End If
        'Load textbox4 with last values
        TextBox4b.Text = SET2
        ' The second line follows the same rule: each 0 slot becomes an empty box.
        If TextBox4b.Text = 0 Then
            TextBox4b.Text = ""
        End If
        TextBox5.Text = WEIGHT2
        If TextBox5.Text = 0 Then
            TextBox5.Text = ""
        End If
        TextBox6.Text = REPS2
        If TextBox6.Text = 0 Then
            TextBox6.Text = ""
        End If

        'Load textbox7 with last values
        TextBox7b.Text = SET3
        ' The third line follows the same rule, so a recalled line that was saved empty shows as
        ' three blank boxes.
        If TextBox7b.Text = 0 Then
            TextBox7b.Text = ""
        End If

        TextBox8.Text = WEIGHT3
        If TextBox8.Text = 0 Then
            TextBox8.Text = ""
        End If
        TextBox9.Text = REPS3
        If TextBox9.Text = 0 Then
            TextBox9.Text = ""
        End If

    End Sub

#Region "History Recall Lines"


    ''' <summary>
    ''' Slots for the three lines of the last save read by autofill, in the grid's row order.
    ''' autofill sets them to 0 before it reads.
    ''' </summary>
    Dim SET1, WEIGHT1, REPS1 As Integer
    Dim SET2, WEIGHT2, REPS2 As Integer
    Dim SET3, WEIGHT3, REPS3 As Integer
#End Region

End Class
