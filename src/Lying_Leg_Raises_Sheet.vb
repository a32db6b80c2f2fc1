' Records one exercise's sets on a form of nine text boxes, three rows of set number, weight and
' reps, filled by tapping picture-box digit buttons. Each digit handler appends to the focused box
' and copies its text into the matching integer field. The clear and next-box buttons act on that
' same focused box, and clrcounter links two clear presses in a row. The save button copies the
' boxes into the exSet/exWeight/exReps fields, inserts three rows into the workout_ppc table of a
' SQL Server Compact file, and then either readies the form for more sets or hides it. Ticking the
' check box runs autofill, which reads the latest day's rows for this exercise back into the
' boxes; the next change of the check box clears them.
Imports System.Data.SqlServerCe

Public Class Lying_Leg_Raises_Sheet
    ''' <summary>
    ''' Integer copies of the nine boxes' text. The digit and clear handlers keep them in step, and
    ''' the save handler refreshes them from the text. The save mapping puts set, weight and reps of
    ''' the first row in boxes 1, 2, 3, the second row in 4b, 5, 6 and the third in 7b, 8, 9.
    ''' </summary>
    Dim textbox1Value As Integer
    Dim textbox2Value As Integer
    Dim textbox3Value As Integer
    Dim textbox4bValue As Integer
    Dim textbox5Value As Integer
    Dim textbox6Value As Integer
    Dim textbox7bValue As Integer
    Dim textbox8Value As Integer
    Dim textbox9Value As Integer

    ''' <summary>
    ''' Set to 1 when a clear press empties the focused box, so that the next clear press empties
    ''' all nine. Any digit press, or any box gaining focus, sets it back to 0, so the following
    ''' clear press empties only one box again.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' Set to 1 while a save is running; a save click is ignored while it holds 1. It returns to 0
    ''' after the save finishes or after a SqlCeException.
    ''' </summary>
    Dim savecounter As Integer = 0
    ''' <summary>
    ''' The save handler sets user_name and workout_date just before it builds the insert commands,
    ''' and binds them to every one of the three rows.
    ''' </summary>
    Dim user_name As String
    Dim workout_date As Date
    ''' <summary>
    ''' The save handler and autofill both set this to the same text. The query in autofill filters
    ''' on it, so saved rows are found only while the two strings match.
    ''' </summary>
    Dim thisexercise As String
    ''' <summary>
    ''' Values bound to the three inserts. The save handler fills set 1 from boxes 1 to 3, set 2
    ''' from 4b to 6 and set 3 from 7b to 9.
    ''' </summary>
    Dim exSet1 As Integer
    Dim exWeight1 As Integer
    Dim exReps1 As Integer
    Dim exSet2 As Integer
    Dim exWeight2 As Integer
    Dim exReps2 As Integer
    Dim exSet3 As Integer
    Dim exWeight3 As Integer
    Dim exReps3 As Integer
    ''' <summary>
    ''' Decides what the next check-box change does. At 0 it runs autofill and becomes 1; at 1 it
    ''' clears the boxes and becomes 0. It follows the count of changes, not the actual check state.
    ''' </summary>
    Dim checkboxcounter As Integer = 0
    ''' <summary>
    ''' Filled only by autofill, from the first three query rows. autofill resets them to 0 first.
    ''' </summary>
    Dim SET1 As Integer
    ''' <summary>
    ''' SET1, WEIGHT1 and REPS1 are shown in boxes 1 to 3, the ...2 fields in 4b to 6 and the ...3
    ''' fields in 7b to 9, and a value of 0 is shown as a blank box.
    ''' </summary>
    Dim WEIGHT1 As Integer
    Dim REPS1 As Integer
    Dim SET2 As Integer
    Dim WEIGHT2 As Integer
    Dim REPS2 As Integer
    Dim SET3 As Integer
    Dim WEIGHT3 As Integer
    Dim REPS3 As Integer

    ''' <summary>
    ''' Entry point: runs the message loop on a new instance of this form until that form closes.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New Lying_Leg_Raises_Sheet)
    End Sub

    ''' <summary>
    ''' Opens the workout wizard. Any wizard form already held in formTracker is closed and replaced
    ''' by a new one, so formTracker keeps a reference only to the newest instance, and that
    ''' instance is the one shown.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub

    Private Sub Lying_Leg_Raises_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Requests focus for the first box so that the digit buttons have a target as soon as the
        ' form opens.
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Digit 1 button. Only one control can hold focus, so at most one of the nine blocks below
    ''' runs. A press with no box focused changes nothing except resetting clrcounter, which also
    ''' makes the next clear press empty only the focused box.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        clrcounter = 0
        ' Appending to an empty box gives "1", so the compare below always sees at least one
        ' digit.
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "1"
            ' The text is converted to a number for the compare. For example, "1000" plus "1"
            ' gives "10001", which is above 10000, so the box restarts as "1". "1000" plus "0"
            ' gives "10000", which is kept, so 10000 is the largest value a box accepts.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If
            ' The text is converted implicitly to Integer. The value is at most 10000 at this
            ' point, so it fits.
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "1"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "1"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "1"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "1"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "1"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "1"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "1"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "1"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "1"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "1"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "1"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "1"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "1"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "1"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "1"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "1"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit 2 button; the same steps as the digit 1 handler. Appending to "5000" gives "50002",
    ''' which is above 10000, so the box restarts as "2".
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "2"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "2"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "2"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "2"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "2"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "2"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "2"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "2"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "2"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "2"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "2"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "2"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "2"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "2"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "2"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "2"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "2"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "2"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit 3 button; the same steps as the digit 1 handler. A box holding "999" becomes "9993",
    ''' which stays because it is not above 10000.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "3"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "3"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "3"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "3"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "3"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "3"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "3"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "3"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "3"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "3"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "3"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "3"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "3"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "3"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "3"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "3"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "3"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "3"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit 4 button; the same steps as the digit 1 handler, with the focused box restarting as
    ''' "4" once its value would pass 10000.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "4"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "4"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "4"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "4"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "4"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "4"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "4"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "4"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "4"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "4"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "4"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "4"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "4"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "4"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "4"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "4"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "4"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "4"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit 5 button; the same steps as the digit 1 handler, with the focused box restarting as
    ''' "5" once its value would pass 10000.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "5"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "5"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "5"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "5"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "5"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "5"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "5"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "5"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "5"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "5"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "5"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "5"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "5"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "5"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "5"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "5"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "5"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "5"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit 6 button; the same steps as the digit 1 handler, with the focused box restarting as
    ''' "6" once its value would pass 10000.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "6"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "6"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "6"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "6"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "6"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "6"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "6"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "6"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "6"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "6"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "6"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "6"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "6"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "6"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "6"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "6"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "6"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "6"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit 7 button; the same steps as the digit 1 handler, with the focused box restarting as
    ''' "7" once its value would pass 10000.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "7"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "7"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "7"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "7"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "7"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "7"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "7"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "7"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "7"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "7"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "7"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "7"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "7"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "7"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "7"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "7"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "7"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "7"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit 8 button; the same steps as the digit 1 handler, with the focused box restarting as
    ''' "8" once its value would pass 10000.
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "8"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "8"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "8"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "8"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "8"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "8"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "8"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "8"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "8"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "8"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "8"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "8"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "8"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "8"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "8"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "8"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "8"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "8"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit 9 button; the same steps as the digit 1 handler, with the focused box restarting as
    ''' "9" once its value would pass 10000.
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "9"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "9"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "9"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "9"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "9"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "9"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "9"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "9"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "9"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "9"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "9"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "9"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "9"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "9"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "9"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "9"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "9"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "9"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit 0 button; the same steps as the digit 1 handler. A leading zero is kept as text: an
    ''' empty box becomes "0", and a further press gives "00", which stores 0 in the integer field.
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "0"
            ' For example, "10000" plus "0" gives "100000", which is above 10000, so the box
            ' restarts as "0". "1000" plus "0" gives "10000", which is kept.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "0"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "0"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "0"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "0"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "0"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "0"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "0"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "0"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "0"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "0"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "0"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "0"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "0"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "0"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "0"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "0"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "0"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Clear button. The first press empties the focused box and arms clrcounter. A second press
    ''' with no digit press or focus change in between empties all nine boxes.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        ' This block runs before the per-box checks, so on a second press every box is emptied
        ' first. The focused box's own check below then runs as well.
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
            ' When TextBox1 takes the focus, its GotFocus handler resets clrcounter. The TextBox1
            ' check just below then empties it again and sets clrcounter back to 1, so a further
            ' clear press empties all nine boxes again.
            TextBox1.Focus()
        End If
        ' Emptying a box also zeroes its integer field, so a later save stores 0 for that box.
        If TextBox1.Focused = True Then
            TextBox1.Text = ""
            textbox1Value = 0
            clrcounter = 1
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = ""
            textbox2Value = 0
            clrcounter = 1
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = ""
            textbox3Value = 0
            clrcounter = 1
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = ""
            textbox4bValue = 0
            clrcounter = 1
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = ""
            textbox5Value = 0
            clrcounter = 1
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = ""
            textbox6Value = 0
            clrcounter = 1
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = ""
            textbox7bValue = 0
            clrcounter = 1
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = ""
            textbox8Value = 0
            clrcounter = 1
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = ""
            textbox9Value = 0
            clrcounter = 1
        End If
    End Sub

    ''' <summary>
    ''' Moving into any box resets clrcounter, so a clear press armed in one box never empties all
    ''' nine after the user has moved elsewhere. The eight handlers that follow do the same for the
    ''' other boxes.
    ''' </summary>
    Private Sub TextBox1_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        clrcounter = 0
    End Sub

    Private Sub TextBox2_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus
        clrcounter = 0
    End Sub

    Private Sub TextBox3_focued(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.GotFocus
        clrcounter = 0
    End Sub

    Private Sub TextBox4b_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4b.GotFocus
        clrcounter = 0
    End Sub

    Private Sub TextBox5_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.GotFocus
        clrcounter = 0
    End Sub

    Private Sub TextBox6_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox6.GotFocus
        clrcounter = 0
    End Sub

    Private Sub TextBox7b_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox7b.GotFocus
        clrcounter = 0
    End Sub

    Private Sub TextBox8_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox8.GotFocus
        clrcounter = 0
    End Sub

    Private Sub TextBox9_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox9.GotFocus
        clrcounter = 0
    End Sub

    ''' <summary>
    ''' Next-box button: moves the focus one step along the order 1, 2, 3, 4b, 5, 6, 7b, 8, 9.
    ''' Pressing it from box 9 goes back to box 1.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        Dim workCounter As Integer = 0
        ' workCounter makes each press move only once. Without it, moving focus to TextBox2 would
        ' make the next check true and move on again, cascading down to box 9 and then back to box
        ' 1.
        If TextBox1.Focused = True And workCounter = 0 Then
            TextBox2.Focus()
            workCounter = 1
        End If
        If TextBox2.Focused = True And workCounter = 0 Then
            TextBox3.Focus()
            workCounter = 1
        End If
        If TextBox3.Focused = True And workCounter = 0 Then
            TextBox4b.Focus()
            workCounter = 1
        End If
        If TextBox4b.Focused = True And workCounter = 0 Then
            TextBox5.Focus()
            workCounter = 1
        End If
        If TextBox5.Focused = True And workCounter = 0 Then
            TextBox6.Focus()
            workCounter = 1
        End If
        If TextBox6.Focused = True And workCounter = 0 Then
            TextBox7b.Focus()
            workCounter = 1
        End If
        If TextBox7b.Focused = True And workCounter = 0 Then
            TextBox8.Focus()
            workCounter = 1
        End If
        If TextBox8.Focused = True And workCounter = 0 Then
            TextBox9.Focus()
            workCounter = 1
        End If
        ' The wrap to box 1 is checked last. Only a press that started in box 9 reaches it with
        ' workCounter still 0.
        If TextBox9.Focused = True And workCounter = 0 Then
            TextBox1.Focus()
            workCounter = 1
        End If
    End Sub

    ''' <summary>
    ''' Save button. It fills blank boxes with 0, inserts three rows into workout_ppc, and then asks
    ''' whether more sets follow. The form is cleared either way, and it is hidden when the answer
    ''' is No.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        If savecounter = 0 Then
            savecounter = 1

            ' A blank box is written as "0", so the integer conversions below never see an empty
            ' string. Every save therefore stores three rows, and a fully blank row is stored as
            ' 0, 0, 0.
            If TextBox1.Text = "" Then
                TextBox1.Text = 0
            End If
            If TextBox2.Text = "" Then
                TextBox2.Text = 0
            End If
            If TextBox3.Text = "" Then
                TextBox3.Text = 0
            End If
            If TextBox4b.Text = "" Then
                TextBox4b.Text = 0
            End If
            If TextBox5.Text = "" Then
                TextBox5.Text = 0
            End If
            If TextBox6.Text = "" Then
                TextBox6.Text = 0
            End If
            If TextBox7b.Text = "" Then
                TextBox7b.Text = 0
            End If
            If TextBox8.Text = "" Then
                TextBox8.Text = 0
            End If
            If TextBox9.Text = "" Then
                TextBox9.Text = 0
            End If
            ' The fields are read again from the text, not from the digit handlers' values, so
            ' boxes filled by autofill are saved with the numbers they show.
            textbox1Value = TextBox1.Text
            textbox2Value = TextBox2.Text
            textbox3Value = TextBox3.Text
            textbox4bValue = TextBox4b.Text
            textbox5Value = TextBox5.Text
            textbox6Value = TextBox6.Text
            textbox7bValue = TextBox7b.Text
            textbox8Value = TextBox8.Text
            textbox9Value = TextBox9.Text
            ' Rows are taken in box order: set 1 is boxes 1 to 3, set 2 is boxes 4b to 6, set 3 is
            ' boxes 7b to 9. This is also the order of the inserts below.
            exSet1 = textbox1Value
            exWeight1 = textbox2Value
            exReps1 = textbox3Value
            exSet2 = textbox4bValue
            exWeight2 = textbox5Value
            exReps2 = textbox6Value
            exSet3 = textbox7bValue
            exWeight3 = textbox8Value
            exReps3 = textbox9Value

            exSet1 = textbox1Value
            exWeight1 = textbox2Value
            exReps1 = textbox3Value
            exSet2 = textbox4bValue
            exWeight2 = textbox5Value
            exReps2 = textbox6Value
            exSet3 = textbox7bValue
            exWeight3 = textbox8Value
            exReps3 = textbox9Value

            ' Date.Today has no time part, so all rows of one day carry the same date value.
            ' autofill relies on this to group a day's rows by equality.
            workout_date = Date.Today
            Dim response As MsgBoxResult
            ' Every row is stored under this fixed user name; the query in autofill does not
            ' filter on it.
            user_name = "xxx"
            Dim todayDate As Date = workout_date
            thisexercise = "Lying Leg Raises"
            Dim objConnection As SqlCeConnection = Nothing
            Try
                ' One connection serves all three commands. It is opened just before the first
                ' insert and closed in Finally whether the inserts succeed or fail.
                objConnection = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
                'Create three command objects that share the same connection
                Dim objCommand1 As SqlCeCommand = objConnection.CreateCommand
                Dim objCommand2 As SqlCeCommand = objConnection.CreateCommand
                Dim objCommand3 As SqlCeCommand = objConnection.CreateCommand
                '--code for workout_ppc (set 1)
                objCommand1.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                objCommand1.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                objCommand1.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                objCommand1.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                objCommand1.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                objCommand1.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                objCommand1.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                ' Values are passed as parameters, matched by position to the ? marks in the order
                ' they were added: user_name, date, exercise, set_number, weight, reps.
                objCommand1.Parameters("user_name").Value = user_name
                objCommand1.Parameters("date").Value = workout_date
                objCommand1.Parameters("exercise").Value = thisexercise
                objCommand1.Parameters("set_number").Value = exSet1
                objCommand1.Parameters("weight").Value = exWeight1
                objCommand1.Parameters("reps").Value = exReps1
                ' The connection is opened only after the first command is fully built; the second
                ' and third commands run on this same open connection.
                objConnection.Open()
                objCommand1.ExecuteNonQuery()
                '-- code for workout_ppc (set 2)
                objCommand2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                objCommand2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                objCommand2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                objCommand2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                objCommand2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                objCommand2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                objCommand2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                objCommand2.Parameters("user_name").Value = user_name
                objCommand2.Parameters("date").Value = workout_date
                objCommand2.Parameters("exercise").Value = thisexercise
                objCommand2.Parameters("set_number").Value = exSet2
                objCommand2.Parameters("weight").Value = exWeight2
                objCommand2.Parameters("reps").Value = exReps2
                ' Each ExecuteNonQuery stands alone, with no transaction around the three. If the
                ' second or third insert fails, the rows already inserted stay in the table.
                objCommand2.ExecuteNonQuery()
                '--code for workout_ppc (set 3)
                objCommand3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                objCommand3.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                objCommand3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                objCommand3.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                objCommand3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                objCommand3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                objCommand3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                objCommand3.Parameters("user_name").Value = user_name
                objCommand3.Parameters("date").Value = workout_date
                objCommand3.Parameters("exercise").Value = thisexercise
                objCommand3.Parameters("set_number").Value = exSet3
                objCommand3.Parameters("weight").Value = exWeight3
                objCommand3.Parameters("reps").Value = exReps3
                objCommand3.ExecuteNonQuery()
            Catch objException As SqlCeException
                ' The boxes keep their values so the sets can be saved again.
                MsgBox("Your " & thisexercise & " sets could not be saved. " & objException.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                ' Clearing the guard lets the user press save again. Exit Sub skips the success
                ' prompt, and Finally still closes the connection first.
                savecounter = 0
                Exit Sub
            Finally
                ' The state is checked because the exception may come before Open is reached, for
                ' example while building the commands.
                If objConnection.State = ConnectionState.Open Then
                    objConnection.Close()
                End If
            End Try

            ' The boxes are cleared on either answer. The answer decides only whether the form
            ' stays open with focus in box 1 or is hidden.
            response = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")
            If response = MsgBoxResult.Yes Then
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
                ' Unchecking fires CheckStateChanged only if the box was checked. That handler
                ' then clears the boxes again and resets checkboxcounter to 0, which keeps the
                ' counter in step with the check state.
                CheckBox1.CheckState = CheckState.Unchecked
                TextBox1.Focus()
            End If
            If response = MsgBoxResult.No Then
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
                ' Hide keeps the form instance and its fields. Only the boxes and their integer
                ' fields have been reset here.
                Me.Hide()
            End If
            ' This is reached on either answer, so the next save click is accepted again.
            savecounter = 0
        End If
    End Sub

    ''' <summary>
    ''' Check box change: the first change after a reset recalls the latest saved sets, and the next
    ''' change clears all nine boxes. Checking gives autofill and unchecking gives a clear only
    ''' while the counter and the check state stay in step.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        ' autofill runs before the counter is raised. If autofill throws, for example because the
        ' database file cannot be opened, the counter stays 0 and the next change tries autofill
        ' again.
        If checkboxcounter = 0 Then
            autofill()
            checkboxcounter += 1
        Else
            ' The clear path empties the boxes and zeroes their integer fields, the same reset the
            ' save handler performs.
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
    ''' Recalls the latest day's rows for this exercise into the nine boxes. The fields are reset
    ''' and the boxes emptied before the query runs, so values from an earlier recall never survive.
    ''' Zero values are shown as blank boxes.
    ''' </summary>
    Public Sub autofill()
        Dim setcounter As Integer = 1 'used to increment set numbers from query results
        Dim lastDate As Date
        thisexercise = "Lying Leg Raises"
        ' These zeroes stay for any row position the query does not fill. For example, if the
        ' latest day has only two rows, boxes 1 to 3 end up blank.
        SET1 = 0 : WEIGHT1 = 0 : REPS1 = 0
        SET2 = 0 : WEIGHT2 = 0 : REPS2 = 0
        SET3 = 0 : WEIGHT3 = 0 : REPS3 = 0
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""
        Dim cmd As SqlCeCommand
        Dim myConnection As SqlCeConnection
        Dim reader As SqlCeDataReader
        ' This connection string differs from the save handler's only in the spaces around the
        ' equals sign; both name the same database file.
        myConnection = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        myConnection.Open()
        Dim sqlstr As String
        'get all the entries for this exercise
        sqlstr = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        sqlstr = sqlstr & "(exercise = ?"
        ' Newest date first, then newest row first. The loop keeps only the first three rows of
        ' the latest day, so recall shows the last save, its third line read first. Rows saved
        ' blank (0, 0, 0) are read too.
        sqlstr = sqlstr & ")  ORDER BY date DESC,exercise_id DESC"
        cmd = New SqlCeCommand(sqlstr, myConnection)
        cmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        ' The exercise text is passed as a parameter of the same NChar(35) type used when the rows
        ' are inserted.
        cmd.Parameters("exercise").Value = thisexercise
        reader = cmd.ExecuteReader()
        ' A worked case: if the latest day's rows come back as r1, r2, r3, then r1 goes to boxes
        ' 7b to 9, r2 to 4b to 6 and r3 to 1 to 3.
        While reader.Read()
            ' Rows after the third are still read but ignored; reading stops at an earlier day.
            If setcounter = 1 Then lastDate = reader("date")
            ' The first row always passes this test, because lastDate was just taken from it. The
            ' test ends the loop only when a row from an earlier day appears.
            If reader("date") <> lastDate Then Exit While
            ' The position in the read order picks the target: the third row read fills SET1, the
            ' second fills SET2 and the first fills SET3. A fourth or later row of the same day
            ' matches no branch.
            If setcounter = 3 Then
                SET1 = reader("set_number")
                WEIGHT1 = reader("weight")
                REPS1 = reader("reps")
            ElseIf setcounter = 2 Then
                SET2 = reader("set_number")
                WEIGHT2 = reader("weight")
                REPS2 = reader("reps")
            ElseIf setcounter = 1 Then
                SET3 = reader("set_number")
                WEIGHT3 = reader("weight")
                REPS3 = reader("reps")
            End If
            setcounter += 1
        End While
        ' The reader is closed before its connection, and both are closed before any message box
        ' or box update.
        reader.Close()
        myConnection.Close()
        'if no results display error message
        If setcounter = 1 Then
            ' setcounter stays 1 only when no row was read. All nine fields are then still 0, so
            ' the boxes below end up blank after this message.
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
        End If

        ' The number is assigned as text, then compared with 0 numerically. For example, SET1 = 0
        ' gives "0", which is replaced by "". A stored set number, weight or reps of 0 therefore
        ' shows as a blank box, not as 0.
        TextBox1.Text = SET1
        If TextBox1.Text = 0 Then
            TextBox1.Text = ""
        End If

        ' The integer fields such as textbox2Value are not updated here. The save handler reads
        ' the box text directly, so recalled values are still what it stores.
        TextBox2.Text = WEIGHT1
        If TextBox2.Text = 0 Then
            TextBox2.Text = ""
        End If

        TextBox3.Text = REPS1
        If TextBox3.Text = 0 Then
            TextBox3.Text = ""
        End If

        ' The second row's values are filled the same way, with a 0 shown as a blank box.
        TextBox4b.Text = SET2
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

        ' The third row's values are filled the same way; these come from the first row the query
        ' returned.
        TextBox7b.Text = SET3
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
End Class
