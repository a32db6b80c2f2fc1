' Records three sets of one exercise, each as set number, weight and reps, in a three-by-three
' grid of text boxes. It stores them as three rows of the workout_ppc table in a SQL Server
' Compact database, and it can refill the grid from the newest rows saved for the exercise.
' Picture boxes serve as a keypad: digit taps append to whichever grid box has focus and refresh
' its integer copy, one picture moves focus to the next box, and one clears a box or, tapped twice
' in a row, the whole grid. The save tap turns blank boxes into 0, reparses all nine, inserts one
' row per grid row, and then either clears the grid for more sets or clears it and hides the form.
' Checking and unchecking CheckBox1 alternately runs autofill and clears the grid, and
' checkboxcounter tracks this rather than the check state.
Imports System.Data.SqlServerCe
Public Class Tricep_bench_dips_Sheet
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Integer copies of the nine grid boxes. By the save handler's mapping, TextBox1 to TextBox3
    ''' are set number, weight and reps of the first row, TextBox4b to TextBox6 of the second, and
    ''' TextBox7b to TextBox9 of the third. Digit taps and clears keep them in step with the text,
    ''' and autofill does not touch them. The save handler reparses every box before reading them,
    ''' so a stale copy is never what gets inserted.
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
    ''' Set to 1 by a clear tap that emptied one box; any digit tap, or any grid box gaining focus,
    ''' sets it back to 0. A clear tap that finds it at 1 empties all nine boxes, so two clear taps
    ''' with nothing between them wipe the grid.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' Guard for the save handler: while it is 1, a save tap does nothing. It returns to 0 after a
    ''' SqlCeException and after the question that follows a successful save.
    ''' </summary>
    Dim savecounter As Integer = 0
    ''' <summary>
    ''' Values written into every inserted row; the save handler assigns all three just before the
    ''' inserts. thisexercise is also the text autofill filters on, and autofill assigns it itself.
    ''' </summary>
    Dim user_name As String
    Dim workout_date As Date
    Dim thisexercise As String
    ''' <summary>
    ''' Bound to the insert for grid row 1; the two groups below feed the inserts for rows 2 and 3.
    ''' Only those inserts read them, and the save handler fills them from textbox1Value to
    ''' textbox9Value in grid order.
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
    ''' Flips between 0 and 1 on each CheckBox1 state change: at 0 a change runs autofill and moves
    ''' it to 1, at 1 a change clears the grid and returns it to 0. Because it counts changes rather
    ''' than reading CheckState, the first change of each pair fills and the second clears,
    ''' whichever state the box ends in.
    ''' </summary>
    Dim checkboxcounter As Integer = 0

    ''' <summary>
    ''' Results of the last autofill, one triple per grid row. autofill resets them to 0 first.
    ''' </summary>
    Dim SET1 As Integer
    Dim WEIGHT1 As Integer
    Dim REPS1 As Integer

    Dim SET2 As Integer
    Dim WEIGHT2 As Integer
    Dim REPS2 As Integer

    Dim SET3 As Integer
    Dim WEIGHT3 As Integer
    Dim REPS3 As Integer

    ''' <summary>
    ''' Any WorkoutWizard still held in formTracker.frmWorkoutWizard is closed first, so every click
    ''' shows a newly constructed one instead of bringing back the old instance. This form is
    ''' neither hidden nor closed here.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        End If

        formTracker.frmWorkoutWizard.Show()
    End Sub

    ''' <summary>
    ''' The keypad handlers write only into the focused grid box, so focus starts on the first cell
    ''' of row 1.
    ''' </summary>
    Private Sub Tricep_bench_dips_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        TextBox1.Focus()
    End Sub

    'This following subs take care of all the key taps
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' A digit tap ends a pending clear sequence: after it, the next clear tap empties only the
        ' focused box instead of all nine.
        clrcounter = 0
        ' Only one control holds focus, so at most one of the nine blocks below runs; if no grid
        ' box has focus, the tap changes nothing.
        If (Me.TextBox1.Focused) Then
            Me.TextBox1.Text = Me.TextBox1.Text & "1"
            ' The comparison converts the text to a number. A value above 10000 makes the box
            ' start over with the tapped digit alone, so the box never holds more than 10000.
            ' Example: "1000" and a tap on 1 gives "10001", which is above 10000, so the box shows
            ' "1" and textbox1Value becomes 1.
            If (TextBox1.Text > 10000) Then
                TextBox1.Text = "1"
            End If
            ' Rebuilt from the full text after each tap, so the integer copy matches what the box
            ' shows read as a number. A leading zero survives in the text but not in the value:
            ' "0" followed by 1 shows "01" and stores 1.
            textbox1Value = CType(Me.TextBox1.Text, Integer)

        End If

        If (Me.TextBox2.Focused) Then
            Me.TextBox2.Text = Me.TextBox2.Text & "1"

            If (TextBox2.Text > 10000) Then
                TextBox2.Text = "1"
            End If

            textbox2Value = CType(Me.TextBox2.Text, Integer)

        End If

        If (Me.TextBox3.Focused) Then
            Me.TextBox3.Text = Me.TextBox3.Text & "1"

            If (TextBox3.Text > 10000) Then
                TextBox3.Text = "1"
            End If

            textbox3Value = CType(Me.TextBox3.Text, Integer)

        End If

        ' The second grid row begins at TextBox4b. Its digits land in textbox4bValue, which the
        ' save handler sends as the set number of the second insert.
        If (Me.TextBox4b.Focused) Then
            Me.TextBox4b.Text = Me.TextBox4b.Text & "1"

            If (TextBox4b.Text > 10000) Then
                TextBox4b.Text = "1"
            End If

            textbox4bValue = CType(Me.TextBox4b.Text, Integer)
        End If

        If (Me.TextBox5.Focused) Then
            Me.TextBox5.Text = Me.TextBox5.Text & "1"

            If (TextBox5.Text > 10000) Then
                TextBox5.Text = "1"
            End If

            textbox5Value = CType(Me.TextBox5.Text, Integer)

        End If

        If (Me.TextBox6.Focused) Then
            Me.TextBox6.Text = Me.TextBox6.Text & "1"

            If (TextBox6.Text > 10000) Then
                TextBox6.Text = "1"
            End If

            textbox6Value = CType(Me.TextBox6.Text, Integer)

        End If

        ' The third grid row begins at TextBox7b, whose value the save handler sends as the set
        ' number of the third insert.
        If (Me.TextBox7b.Focused) Then
            Me.TextBox7b.Text = Me.TextBox7b.Text & "1"

            If (TextBox7b.Text > 10000) Then
                TextBox7b.Text = "1"
            End If

            textbox7bValue = CType(Me.TextBox7b.Text, Integer)

        End If

        If (Me.TextBox8.Focused) Then
            Me.TextBox8.Text = Me.TextBox8.Text & "1"

            If (TextBox8.Text > 10000) Then
                TextBox8.Text = "1"
            End If

            textbox8Value = CType(Me.TextBox8.Text, Integer)

        End If

        ' TextBox9 is the last box of the grid, the reps of the third row; the next-field picture
        ' wraps from it back to TextBox1.
        If (Me.TextBox9.Focused) Then
            Me.TextBox9.Text = Me.TextBox9.Text & "1"

            If (TextBox9.Text > 10000) Then
                TextBox9.Text = "1"
            End If

            textbox9Value = CType(Me.TextBox9.Text, Integer)

        End If
    End Sub

    ''' <summary>
    ''' Same steps as the 1 key, appending 2. Example: "9999" becomes "99992", which is above 10000,
    ''' so the box restarts as "2" and its value as 2.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0
        If (Me.TextBox1.Focused) Then
            Me.TextBox1.Text = Me.TextBox1.Text & "2"

            If (TextBox1.Text > 10000) Then
                TextBox1.Text = "2"
            End If

            textbox1Value = CType(Me.TextBox1.Text, Integer)

        End If

        If (Me.TextBox2.Focused) Then
            Me.TextBox2.Text = Me.TextBox2.Text & "2"

            If (TextBox2.Text > 10000) Then
                TextBox2.Text = "2"
            End If

            textbox2Value = CType(Me.TextBox2.Text, Integer)

        End If

        If (Me.TextBox3.Focused) Then
            Me.TextBox3.Text = Me.TextBox3.Text & "2"

            If (TextBox3.Text > 10000) Then
                TextBox3.Text = "2"
            End If

            textbox3Value = CType(Me.TextBox3.Text, Integer)

        End If

        If (Me.TextBox4b.Focused) Then
            Me.TextBox4b.Text = Me.TextBox4b.Text & "2"

            If (TextBox4b.Text > 10000) Then
                TextBox4b.Text = "2"
            End If

            textbox4bValue = CType(Me.TextBox4b.Text, Integer)
        End If

        If (Me.TextBox5.Focused) Then
            Me.TextBox5.Text = Me.TextBox5.Text & "2"

            If (TextBox5.Text > 10000) Then
                TextBox5.Text = "2"
            End If

            textbox5Value = CType(Me.TextBox5.Text, Integer)

        End If

        If (Me.TextBox6.Focused) Then
            Me.TextBox6.Text = Me.TextBox6.Text & "2"

            If (TextBox6.Text > 10000) Then
                TextBox6.Text = "2"
            End If

            textbox6Value = CType(Me.TextBox6.Text, Integer)

        End If

        If (Me.TextBox7b.Focused) Then
            Me.TextBox7b.Text = Me.TextBox7b.Text & "2"

            If (TextBox7b.Text > 10000) Then
                TextBox7b.Text = "2"
            End If

            textbox7bValue = CType(Me.TextBox7b.Text, Integer)

        End If

        If (Me.TextBox8.Focused) Then
            Me.TextBox8.Text = Me.TextBox8.Text & "2"

            If (TextBox8.Text > 10000) Then
                TextBox8.Text = "2"
            End If

            textbox8Value = CType(Me.TextBox8.Text, Integer)

        End If

        If (Me.TextBox9.Focused) Then
            Me.TextBox9.Text = Me.TextBox9.Text & "2"

            If (TextBox9.Text > 10000) Then
                TextBox9.Text = "2"
            End If

            textbox9Value = CType(Me.TextBox9.Text, Integer)

        End If
    End Sub

    ''' <summary>
    ''' Appends 3 under the same limit. Example: "999" becomes "9993", which is below 10000, so it
    ''' is kept and stored as 9993.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0
        If (Me.TextBox1.Focused) Then
            Me.TextBox1.Text = Me.TextBox1.Text & "3"

            If (TextBox1.Text > 10000) Then
                TextBox1.Text = "3"
            End If

            textbox1Value = CType(Me.TextBox1.Text, Integer)

        End If

        If (Me.TextBox2.Focused) Then
            Me.TextBox2.Text = Me.TextBox2.Text & "3"

            If (TextBox2.Text > 10000) Then
                TextBox2.Text = "3"
            End If

            textbox2Value = CType(Me.TextBox2.Text, Integer)

        End If

        If (Me.TextBox3.Focused) Then
            Me.TextBox3.Text = Me.TextBox3.Text & "3"

            If (TextBox3.Text > 10000) Then
                TextBox3.Text = "3"
            End If

            textbox3Value = CType(Me.TextBox3.Text, Integer)

        End If

        If (Me.TextBox4b.Focused) Then
            Me.TextBox4b.Text = Me.TextBox4b.Text & "3"

            If (TextBox4b.Text > 10000) Then
                TextBox4b.Text = "3"
            End If

            textbox4bValue = CType(Me.TextBox4b.Text, Integer)
        End If

        If (Me.TextBox5.Focused) Then
            Me.TextBox5.Text = Me.TextBox5.Text & "3"

            If (TextBox5.Text > 10000) Then
                TextBox5.Text = "3"
            End If

            textbox5Value = CType(Me.TextBox5.Text, Integer)

        End If

        If (Me.TextBox6.Focused) Then
            Me.TextBox6.Text = Me.TextBox6.Text & "3"

            If (TextBox6.Text > 10000) Then
                TextBox6.Text = "3"
            End If

            textbox6Value = CType(Me.TextBox6.Text, Integer)

        End If

        If (Me.TextBox7b.Focused) Then
            Me.TextBox7b.Text = Me.TextBox7b.Text & "3"

            If (TextBox7b.Text > 10000) Then
                TextBox7b.Text = "3"
            End If

            textbox7bValue = CType(Me.TextBox7b.Text, Integer)

        End If

        If (Me.TextBox8.Focused) Then
            Me.TextBox8.Text = Me.TextBox8.Text & "3"

            If (TextBox8.Text > 10000) Then
                TextBox8.Text = "3"
            End If

            textbox8Value = CType(Me.TextBox8.Text, Integer)

        End If

        If (Me.TextBox9.Focused) Then
            Me.TextBox9.Text = Me.TextBox9.Text & "3"

            If (TextBox9.Text > 10000) Then
                TextBox9.Text = "3"
            End If

            textbox9Value = CType(Me.TextBox9.Text, Integer)

        End If
    End Sub

    ''' <summary>
    ''' Appends 4 under the same limit. Example: "2500" becomes "25004", which is above 10000, so
    ''' the box restarts as "4" and stores 4.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0
        If (Me.TextBox1.Focused) Then
            Me.TextBox1.Text = Me.TextBox1.Text & "4"

            If (TextBox1.Text > 10000) Then
                TextBox1.Text = "4"
            End If

            textbox1Value = CType(Me.TextBox1.Text, Integer)

        End If

        If (Me.TextBox2.Focused) Then
            Me.TextBox2.Text = Me.TextBox2.Text & "4"

            If (TextBox2.Text > 10000) Then
                TextBox2.Text = "4"
            End If

            textbox2Value = CType(Me.TextBox2.Text, Integer)

        End If

        If (Me.TextBox3.Focused) Then
            Me.TextBox3.Text = Me.TextBox3.Text & "4"

            If (TextBox3.Text > 10000) Then
                TextBox3.Text = "4"
            End If

            textbox3Value = CType(Me.TextBox3.Text, Integer)

        End If

        If (Me.TextBox4b.Focused) Then
            Me.TextBox4b.Text = Me.TextBox4b.Text & "4"

            If (TextBox4b.Text > 10000) Then
                TextBox4b.Text = "4"
            End If

            textbox4bValue = CType(Me.TextBox4b.Text, Integer)
        End If

        If (Me.TextBox5.Focused) Then
            Me.TextBox5.Text = Me.TextBox5.Text & "4"

            If (TextBox5.Text > 10000) Then
                TextBox5.Text = "4"
            End If

            textbox5Value = CType(Me.TextBox5.Text, Integer)

        End If

        If (Me.TextBox6.Focused) Then
            Me.TextBox6.Text = Me.TextBox6.Text & "4"

            If (TextBox6.Text > 10000) Then
                TextBox6.Text = "4"
            End If

            textbox6Value = CType(Me.TextBox6.Text, Integer)

        End If

        If (Me.TextBox7b.Focused) Then
            Me.TextBox7b.Text = Me.TextBox7b.Text & "4"

            If (TextBox7b.Text > 10000) Then
                TextBox7b.Text = "4"
            End If

            textbox7bValue = CType(Me.TextBox7b.Text, Integer)

        End If

        If (Me.TextBox8.Focused) Then
            Me.TextBox8.Text = Me.TextBox8.Text & "4"

            If (TextBox8.Text > 10000) Then
                TextBox8.Text = "4"
            End If

            textbox8Value = CType(Me.TextBox8.Text, Integer)

        End If

        If (Me.TextBox9.Focused) Then
            Me.TextBox9.Text = Me.TextBox9.Text & "4"

            If (TextBox9.Text > 10000) Then
                TextBox9.Text = "4"
            End If

            textbox9Value = CType(Me.TextBox9.Text, Integer)

        End If
    End Sub

    ''' <summary>
    ''' Appends 5. With leading zeros the text can grow past five characters without tripping the
    ''' limit: "0000" becomes "00005", which is 5 as a number, so it is kept as shown and stored as
    ''' 5.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0
        If (Me.TextBox1.Focused) Then
            Me.TextBox1.Text = Me.TextBox1.Text & "5"

            If (TextBox1.Text > 10000) Then
                TextBox1.Text = "5"
            End If

            textbox1Value = CType(Me.TextBox1.Text, Integer)

        End If

        If (Me.TextBox2.Focused) Then
            Me.TextBox2.Text = Me.TextBox2.Text & "5"

            If (TextBox2.Text > 10000) Then
                TextBox2.Text = "5"
            End If

            textbox2Value = CType(Me.TextBox2.Text, Integer)

        End If

        If (Me.TextBox3.Focused) Then
            Me.TextBox3.Text = Me.TextBox3.Text & "5"

            If (TextBox3.Text > 10000) Then
                TextBox3.Text = "5"
            End If

            textbox3Value = CType(Me.TextBox3.Text, Integer)

        End If

        If (Me.TextBox4b.Focused) Then
            Me.TextBox4b.Text = Me.TextBox4b.Text & "5"

            If (TextBox4b.Text > 10000) Then
                TextBox4b.Text = "5"
            End If

            textbox4bValue = CType(Me.TextBox4b.Text, Integer)
        End If

        If (Me.TextBox5.Focused) Then
            Me.TextBox5.Text = Me.TextBox5.Text & "5"

            If (TextBox5.Text > 10000) Then
                TextBox5.Text = "5"
            End If

            textbox5Value = CType(Me.TextBox5.Text, Integer)

        End If

        If (Me.TextBox6.Focused) Then
            Me.TextBox6.Text = Me.TextBox6.Text & "5"

            If (TextBox6.Text > 10000) Then
                TextBox6.Text = "5"
            End If

            textbox6Value = CType(Me.TextBox6.Text, Integer)

        End If

        If (Me.TextBox7b.Focused) Then
            Me.TextBox7b.Text = Me.TextBox7b.Text & "5"

            If (TextBox7b.Text > 10000) Then
                TextBox7b.Text = "5"
            End If

            textbox7bValue = CType(Me.TextBox7b.Text, Integer)

        End If

        If (Me.TextBox8.Focused) Then
            Me.TextBox8.Text = Me.TextBox8.Text & "5"

            If (TextBox8.Text > 10000) Then
                TextBox8.Text = "5"
            End If

            textbox8Value = CType(Me.TextBox8.Text, Integer)

        End If

        If (Me.TextBox9.Focused) Then
            Me.TextBox9.Text = Me.TextBox9.Text & "5"

            If (TextBox9.Text > 10000) Then
                TextBox9.Text = "5"
            End If

            textbox9Value = CType(Me.TextBox9.Text, Integer)

        End If
    End Sub

    ''' <summary>
    ''' Appends 6. Example: "100" becomes "1006", which is kept and stored as 1006; one more 6 gives
    ''' "10066", which is above 10000, and the box restarts as "6".
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0
        If (Me.TextBox1.Focused) Then
            Me.TextBox1.Text = Me.TextBox1.Text & "6"

            If (TextBox1.Text > 10000) Then
                TextBox1.Text = "6"
            End If

            textbox1Value = CType(Me.TextBox1.Text, Integer)

        End If

        If (Me.TextBox2.Focused) Then
            Me.TextBox2.Text = Me.TextBox2.Text & "6"

            If (TextBox2.Text > 10000) Then
                TextBox2.Text = "6"
            End If

            textbox2Value = CType(Me.TextBox2.Text, Integer)

        End If

        If (Me.TextBox3.Focused) Then
            Me.TextBox3.Text = Me.TextBox3.Text & "6"

            If (TextBox3.Text > 10000) Then
                TextBox3.Text = "6"
            End If

            textbox3Value = CType(Me.TextBox3.Text, Integer)

        End If

        If (Me.TextBox4b.Focused) Then
            Me.TextBox4b.Text = Me.TextBox4b.Text & "6"

            If (TextBox4b.Text > 10000) Then
                TextBox4b.Text = "6"
            End If

            textbox4bValue = CType(Me.TextBox4b.Text, Integer)
        End If

        If (Me.TextBox5.Focused) Then
            Me.TextBox5.Text = Me.TextBox5.Text & "6"

            If (TextBox5.Text > 10000) Then
                TextBox5.Text = "6"
            End If

            textbox5Value = CType(Me.TextBox5.Text, Integer)

        End If

        If (Me.TextBox6.Focused) Then
            Me.TextBox6.Text = Me.TextBox6.Text & "6"

            If (TextBox6.Text > 10000) Then
                TextBox6.Text = "6"
            End If

            textbox6Value = CType(Me.TextBox6.Text, Integer)

        End If

        If (Me.TextBox7b.Focused) Then
            Me.TextBox7b.Text = Me.TextBox7b.Text & "6"

            If (TextBox7b.Text > 10000) Then
                TextBox7b.Text = "6"
            End If

            textbox7bValue = CType(Me.TextBox7b.Text, Integer)

        End If

        If (Me.TextBox8.Focused) Then
            Me.TextBox8.Text = Me.TextBox8.Text & "6"

            If (TextBox8.Text > 10000) Then
                TextBox8.Text = "6"
            End If

            textbox8Value = CType(Me.TextBox8.Text, Integer)

        End If

        If (Me.TextBox9.Focused) Then
            Me.TextBox9.Text = Me.TextBox9.Text & "6"

            If (TextBox9.Text > 10000) Then
                TextBox9.Text = "6"
            End If

            textbox9Value = CType(Me.TextBox9.Text, Integer)

        End If
    End Sub

    ''' <summary>
    ''' Appends 7. An empty box becomes "7", since "" joined with "7" is "7", and stores 7.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0
        If (Me.TextBox1.Focused) Then
            Me.TextBox1.Text = Me.TextBox1.Text & "7"

            If (TextBox1.Text > 10000) Then
                TextBox1.Text = "7"
            End If

            textbox1Value = CType(Me.TextBox1.Text, Integer)

        End If

        If (Me.TextBox2.Focused) Then
            Me.TextBox2.Text = Me.TextBox2.Text & "7"

            If (TextBox2.Text > 10000) Then
                TextBox2.Text = "7"
            End If

            textbox2Value = CType(Me.TextBox2.Text, Integer)

        End If

        If (Me.TextBox3.Focused) Then
            Me.TextBox3.Text = Me.TextBox3.Text & "7"

            If (TextBox3.Text > 10000) Then
                TextBox3.Text = "7"
            End If

            textbox3Value = CType(Me.TextBox3.Text, Integer)

        End If

        If (Me.TextBox4b.Focused) Then
            Me.TextBox4b.Text = Me.TextBox4b.Text & "7"

            If (TextBox4b.Text > 10000) Then
                TextBox4b.Text = "7"
            End If

            textbox4bValue = CType(Me.TextBox4b.Text, Integer)
        End If

        If (Me.TextBox5.Focused) Then
            Me.TextBox5.Text = Me.TextBox5.Text & "7"

            If (TextBox5.Text > 10000) Then
                TextBox5.Text = "7"
            End If

            textbox5Value = CType(Me.TextBox5.Text, Integer)

        End If

        If (Me.TextBox6.Focused) Then
            Me.TextBox6.Text = Me.TextBox6.Text & "7"

            If (TextBox6.Text > 10000) Then
                TextBox6.Text = "7"
            End If

            textbox6Value = CType(Me.TextBox6.Text, Integer)

        End If

        If (Me.TextBox7b.Focused) Then
            Me.TextBox7b.Text = Me.TextBox7b.Text & "7"

            If (TextBox7b.Text > 10000) Then
                TextBox7b.Text = "7"
            End If

            textbox7bValue = CType(Me.TextBox7b.Text, Integer)

        End If

        If (Me.TextBox8.Focused) Then
            Me.TextBox8.Text = Me.TextBox8.Text & "7"

            If (TextBox8.Text > 10000) Then
                TextBox8.Text = "7"
            End If

            textbox8Value = CType(Me.TextBox8.Text, Integer)

        End If

        If (Me.TextBox9.Focused) Then
            Me.TextBox9.Text = Me.TextBox9.Text & "7"

            If (TextBox9.Text > 10000) Then
                TextBox9.Text = "7"
            End If

            textbox9Value = CType(Me.TextBox9.Text, Integer)

        End If
    End Sub

    ''' <summary>
    ''' Appends 8. Example: "5000" becomes "50008", which is above 10000, so the box restarts as
    ''' "8".
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0
        If (Me.TextBox1.Focused) Then
            Me.TextBox1.Text = Me.TextBox1.Text & "8"

            If (TextBox1.Text > 10000) Then
                TextBox1.Text = "8"
            End If

            textbox1Value = CType(Me.TextBox1.Text, Integer)

        End If

        If (Me.TextBox2.Focused) Then
            Me.TextBox2.Text = Me.TextBox2.Text & "8"

            If (TextBox2.Text > 10000) Then
                TextBox2.Text = "8"
            End If

            textbox2Value = CType(Me.TextBox2.Text, Integer)

        End If

        If (Me.TextBox3.Focused) Then
            Me.TextBox3.Text = Me.TextBox3.Text & "8"

            If (TextBox3.Text > 10000) Then
                TextBox3.Text = "8"
            End If

            textbox3Value = CType(Me.TextBox3.Text, Integer)

        End If

        If (Me.TextBox4b.Focused) Then
            Me.TextBox4b.Text = Me.TextBox4b.Text & "8"

            If (TextBox4b.Text > 10000) Then
                TextBox4b.Text = "8"
            End If

            textbox4bValue = CType(Me.TextBox4b.Text, Integer)
        End If

        If (Me.TextBox5.Focused) Then
            Me.TextBox5.Text = Me.TextBox5.Text & "8"

            If (TextBox5.Text > 10000) Then
                TextBox5.Text = "8"
            End If

            textbox5Value = CType(Me.TextBox5.Text, Integer)

        End If

        If (Me.TextBox6.Focused) Then
            Me.TextBox6.Text = Me.TextBox6.Text & "8"

            If (TextBox6.Text > 10000) Then
                TextBox6.Text = "8"
            End If

            textbox6Value = CType(Me.TextBox6.Text, Integer)

        End If

        If (Me.TextBox7b.Focused) Then
            Me.TextBox7b.Text = Me.TextBox7b.Text & "8"

            If (TextBox7b.Text > 10000) Then
                TextBox7b.Text = "8"
            End If

            textbox7bValue = CType(Me.TextBox7b.Text, Integer)

        End If

        If (Me.TextBox8.Focused) Then
            Me.TextBox8.Text = Me.TextBox8.Text & "8"

            If (TextBox8.Text > 10000) Then
                TextBox8.Text = "8"
            End If

            textbox8Value = CType(Me.TextBox8.Text, Integer)

        End If

        If (Me.TextBox9.Focused) Then
            Me.TextBox9.Text = Me.TextBox9.Text & "8"

            If (TextBox9.Text > 10000) Then
                TextBox9.Text = "8"
            End If

            textbox9Value = CType(Me.TextBox9.Text, Integer)

        End If
    End Sub

    ''' <summary>
    ''' Appends 9. Example: "999" becomes "9999" and is kept; one more 9 gives "99999", which is
    ''' above 10000, and the box restarts as "9".
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0
        If (Me.TextBox1.Focused) Then
            Me.TextBox1.Text = Me.TextBox1.Text & "9"

            If (TextBox1.Text > 10000) Then
                TextBox1.Text = "9"
            End If

            textbox1Value = CType(Me.TextBox1.Text, Integer)

        End If

        If (Me.TextBox2.Focused) Then
            Me.TextBox2.Text = Me.TextBox2.Text & "9"

            If (TextBox2.Text > 10000) Then
                TextBox2.Text = "9"
            End If

            textbox2Value = CType(Me.TextBox2.Text, Integer)

        End If

        If (Me.TextBox3.Focused) Then
            Me.TextBox3.Text = Me.TextBox3.Text & "9"

            If (TextBox3.Text > 10000) Then
                TextBox3.Text = "9"
            End If

            textbox3Value = CType(Me.TextBox3.Text, Integer)

        End If

        If (Me.TextBox4b.Focused) Then
            Me.TextBox4b.Text = Me.TextBox4b.Text & "9"

            If (TextBox4b.Text > 10000) Then
                TextBox4b.Text = "9"
            End If

            textbox4bValue = CType(Me.TextBox4b.Text, Integer)
        End If

        If (Me.TextBox5.Focused) Then
            Me.TextBox5.Text = Me.TextBox5.Text & "9"

            If (TextBox5.Text > 10000) Then
                TextBox5.Text = "9"
            End If

            textbox5Value = CType(Me.TextBox5.Text, Integer)

        End If

        If (Me.TextBox6.Focused) Then
            Me.TextBox6.Text = Me.TextBox6.Text & "9"

            If (TextBox6.Text > 10000) Then
                TextBox6.Text = "9"
            End If

            textbox6Value = CType(Me.TextBox6.Text, Integer)

        End If

        If (Me.TextBox7b.Focused) Then
            Me.TextBox7b.Text = Me.TextBox7b.Text & "9"

            If (TextBox7b.Text > 10000) Then
                TextBox7b.Text = "9"
            End If

            textbox7bValue = CType(Me.TextBox7b.Text, Integer)

        End If

        If (Me.TextBox8.Focused) Then
            Me.TextBox8.Text = Me.TextBox8.Text & "9"

            If (TextBox8.Text > 10000) Then
                TextBox8.Text = "9"
            End If

            textbox8Value = CType(Me.TextBox8.Text, Integer)

        End If

        If (Me.TextBox9.Focused) Then
            Me.TextBox9.Text = Me.TextBox9.Text & "9"

            If (TextBox9.Text > 10000) Then
                TextBox9.Text = "9"
            End If

            textbox9Value = CType(Me.TextBox9.Text, Integer)

        End If
    End Sub

    ''' <summary>
    ''' Appends 0, the only digit that can leave a box at exactly 10000: "1000" becomes "10000",
    ''' which is not above 10000 and is kept. One more 0 gives "100000", so the box restarts as "0"
    ''' and stores 0.
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If (Me.TextBox1.Focused) Then
            Me.TextBox1.Text = Me.TextBox1.Text & "0"

            ' Restarting with "0" leaves the box showing 0, which the save handler stores the same
            ' way as a blank box.
            If (TextBox1.Text > 10000) Then
                TextBox1.Text = "0"
            End If

            textbox1Value = CType(Me.TextBox1.Text, Integer)

        End If

        If (Me.TextBox2.Focused) Then
            Me.TextBox2.Text = Me.TextBox2.Text & "0"

            If (TextBox2.Text > 10000) Then
                TextBox2.Text = "0"
            End If

            textbox2Value = CType(Me.TextBox2.Text, Integer)

        End If

        If (Me.TextBox3.Focused) Then
            Me.TextBox3.Text = Me.TextBox3.Text & "0"

            If (TextBox3.Text > 10000) Then
                TextBox3.Text = "0"
            End If

            textbox3Value = CType(Me.TextBox3.Text, Integer)

        End If

        If (Me.TextBox4b.Focused) Then
            Me.TextBox4b.Text = Me.TextBox4b.Text & "0"

            If (TextBox4b.Text > 10000) Then
                TextBox4b.Text = "0"
            End If

            textbox4bValue = CType(Me.TextBox4b.Text, Integer)
        End If

        If (Me.TextBox5.Focused) Then
            Me.TextBox5.Text = Me.TextBox5.Text & "0"

            If (TextBox5.Text > 10000) Then
                TextBox5.Text = "0"
            End If

            textbox5Value = CType(Me.TextBox5.Text, Integer)

        End If

        If (Me.TextBox6.Focused) Then
            Me.TextBox6.Text = Me.TextBox6.Text & "0"

            If (TextBox6.Text > 10000) Then
                TextBox6.Text = "0"
            End If

            textbox6Value = CType(Me.TextBox6.Text, Integer)

        End If

        If (Me.TextBox7b.Focused) Then
            Me.TextBox7b.Text = Me.TextBox7b.Text & "0"

            If (TextBox7b.Text > 10000) Then
                TextBox7b.Text = "0"
            End If

            textbox7bValue = CType(Me.TextBox7b.Text, Integer)

        End If

        If (Me.TextBox8.Focused) Then
            Me.TextBox8.Text = Me.TextBox8.Text & "0"

            If (TextBox8.Text > 10000) Then
                TextBox8.Text = "0"
            End If

            textbox8Value = CType(Me.TextBox8.Text, Integer)

        End If

        If (Me.TextBox9.Focused) Then
            Me.TextBox9.Text = Me.TextBox9.Text & "0"

            If (TextBox9.Text > 10000) Then
                TextBox9.Text = "0"
            End If

            textbox9Value = CType(Me.TextBox9.Text, Integer)

        End If
    End Sub

    ''' <summary>
    ''' Clear key. A first tap empties the focused box and sets clrcounter to 1. A second tap, with
    ''' no digit tap and no focus change in between, empties all nine boxes and their integer
    ''' copies. With no grid box focused, a first tap does nothing and does not set clrcounter.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        ' Tested before the single-box blocks. Those blocks set clrcounter to 1, so if this test
        ' came after them, a single tap would clear the whole grid.
        If (clrcounter = 1) Then
            Me.TextBox1.Text = ""
            Me.textbox1Value = 0
            Me.TextBox2.Text = ""
            Me.textbox2Value = 0
            Me.TextBox3.Text = ""
            Me.textbox3Value = 0
            Me.TextBox4b.Text = ""
            Me.textbox4bValue = 0
            Me.TextBox5.Text = ""
            Me.textbox5Value = 0
            Me.TextBox6.Text = ""
            Me.textbox6Value = 0
            Me.TextBox7b.Text = ""
            Me.textbox7bValue = 0
            Me.TextBox8.Text = ""
            Me.textbox8Value = 0
            Me.TextBox9.Text = ""
            Me.textbox9Value = 0
            clrcounter = 0
            ' When TextBox1 takes the focus, the TextBox1 block below also runs on this same tap
            ' and sets clrcounter back to 1. A further clear tap then repeats the full clear on an
            ' already empty grid.
            Me.TextBox1.Focus()
        End If

        ' A first tap on a box empties just this box and sets up the full clear for the next tap.
        If (Me.TextBox1.Focused) Then
            Me.TextBox1.Text = ""
            Me.textbox1Value = 0
            clrcounter = 1
        End If

        If (Me.TextBox2.Focused) Then
            Me.TextBox2.Text = ""
            Me.textbox2Value = 0
            clrcounter = 1
        End If

        If (Me.TextBox3.Focused) Then
            Me.TextBox3.Text = ""
            Me.textbox3Value = 0
            clrcounter = 1
        End If

        If (Me.TextBox4b.Focused) Then
            Me.TextBox4b.Text = ""
            Me.textbox4bValue = 0
            clrcounter = 1
        End If

        If (Me.TextBox5.Focused) Then
            Me.TextBox5.Text = ""
            Me.textbox5Value = 0
            clrcounter = 1
        End If

        If (Me.TextBox6.Focused) Then
            Me.TextBox6.Text = ""
            Me.textbox6Value = 0
            clrcounter = 1
        End If

        If (Me.TextBox7b.Focused) Then
            Me.TextBox7b.Text = ""
            Me.textbox7bValue = 0
            clrcounter = 1
        End If

        If (Me.TextBox8.Focused) Then
            Me.TextBox8.Text = ""
            Me.textbox8Value = 0
            clrcounter = 1
        End If

        If (Me.TextBox9.Focused) Then
            Me.TextBox9.Text = ""
            Me.textbox9Value = 0
            clrcounter = 1
        End If
    End Sub
    ''' <summary>
    ''' Moving to another box cancels a pending full clear, so a clear tap in the new box empties
    ''' only that box. TextBox2 through TextBox9 have handlers that do the same.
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
    ''' Next-field key: moves focus one box forward in the order TextBox1, 2, 3, 4b, 5, 6, 7b, 8, 9,
    ''' and wraps from TextBox9 to TextBox1. With no grid box focused it does nothing.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        Dim ctr As Integer
        ' ctr stops the move after the first match. Each Focus call changes which box is focused
        ' before the next test runs. Without ctr, a tap in TextBox1 would move focus to TextBox2,
        ' then the TextBox2 test would fire and move it on, and so on until TextBox9 sent focus
        ' back to TextBox1.
        ctr = 0
        If ((Me.TextBox1.Focused) And ctr = 0) Then
            Me.TextBox2.Focus()
            ctr = 1
        End If

        If ((Me.TextBox2.Focused) And ctr = 0) Then
            Me.TextBox3.Focus()
            ctr = 1
        End If

        If ((Me.TextBox3.Focused) And ctr = 0) Then
            Me.TextBox4b.Focus()
            ctr = 1
        End If

        If ((Me.TextBox4b.Focused) And ctr = 0) Then
            Me.TextBox5.Focus()
            ctr = 1
        End If

        If ((Me.TextBox5.Focused) And ctr = 0) Then
            Me.TextBox6.Focus()
            ctr = 1
        End If

        If ((Me.TextBox6.Focused) And ctr = 0) Then
            Me.TextBox7b.Focus()
            ctr = 1
        End If

        If ((Me.TextBox7b.Focused) And ctr = 0) Then
            Me.TextBox8.Focus()
            ctr = 1
        End If

        If ((Me.TextBox8.Focused) And ctr = 0) Then
            Me.TextBox9.Focus()
            ctr = 1
        End If

        ' The last box wraps to the first. ctr keeps this test from firing too when the tap
        ' started in TextBox8 and focus has just reached TextBox9.
        If ((Me.TextBox9.Focused) And ctr = 0) Then
            Me.TextBox1.Focus()
            ctr = 1
        End If
    End Sub

    ''' <summary>
    ''' Save key. It parses the grid, writes one row per grid row to workout_ppc, and asks whether
    ''' more sets will follow. Yes clears the grid for new entry; No clears it and hides the form.
    ''' On a SqlCeException it reports the message and leaves the grid for another try.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        ' savecounter stays 1 for the whole save, including while its message boxes are open, so a
        ' save tap that arrives before it returns to 0 is ignored rather than writing the rows
        ' twice.
        If (savecounter = 0) Then
            savecounter = 1

            ' Blank boxes become "0" so that CInt below has text to parse. A row left empty is
            ' saved as (0, 0, 0), which autofill later shows as blank again. These zeros stay
            ' visible in the grid if the save then fails.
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


            ' Every box is reparsed here, so the integer copies match the text even after
            ' autofill, which sets only Text.
            textbox1Value = CInt(TextBox1.Text)
            textbox2Value = CInt(TextBox2.Text)
            textbox3Value = CInt(TextBox3.Text)
            textbox4bValue = CInt(TextBox4b.Text)
            textbox5Value = CInt(TextBox5.Text)
            textbox6Value = CInt(TextBox6.Text)
            textbox7bValue = CInt(TextBox7b.Text)
            textbox8Value = CInt(TextBox8.Text)
            textbox9Value = CInt(TextBox9.Text)

            ' Row 1 (TextBox1 to TextBox3) feeds the first insert, row 2 (TextBox4b to TextBox6)
            ' the second, and row 3 (TextBox7b to TextBox9) the third, each as set number, weight
            ' and reps. Example: row 2 showing 2, 40, 12 gives exSet2 = 2, exWeight2 = 40 and
            ' exReps2 = 12.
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


            ' Date.Today carries no time of day, so every save on one day has the same date value.
            ' Autofill tells separate saves on that day apart by exercise_id.
            workout_date = Date.Today
            ' Every row from this sheet carries this same user_name. Autofill does not filter on
            ' user_name, so it reads all rows for the exercise.
            user_name = "xxx"
            ' Must match the text autofill assigns to thisexercise, since autofill finds the saved
            ' rows by comparing the exercise column with it.
            thisexercise = "Tricep Bench Dips"
            ' Declared before the Try so the Finally block can reach it.
            Dim conn As SqlCeConnection = Nothing

            Try
                ' Same database file that autofill reads. The connection is created here but not
                ' opened until just before the first insert.
                conn = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")

                ' create command objects to insert a new record into the database 
                Dim cmd As SqlCeCommand = conn.CreateCommand()
                ' All three commands are created on the one connection and run on it in turn once
                ' it is open.
                Dim cmd2 As SqlCeCommand = conn.CreateCommand()
                Dim cmd3 As SqlCeCommand = conn.CreateCommand()

                'insert the record for set #1
                cmd.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                ' The ? markers are positional: values bind in the order the parameters are added,
                ' so this order must match the column list in CommandText. The names only serve to
                ' look the parameters up below.
                cmd.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                cmd.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                cmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                cmd.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                cmd.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                cmd.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                cmd.Parameters("user_name").Value = user_name
                cmd.Parameters("date").Value = workout_date
                cmd.Parameters("exercise").Value = thisexercise
                cmd.Parameters("set_number").Value = exSet1
                cmd.Parameters("weight").Value = exWeight1
                cmd.Parameters("reps").Value = exReps1

                ' execute the insert command
                conn.Open()
                ' The first row is written as soon as this runs. No transaction spans the three
                ' inserts, so if the second or third insert then fails, the rows already written
                ' stay in workout_ppc while the handler below reports that the sets could not be
                ' saved.
                cmd.ExecuteNonQuery()

                'insert the record for set #2
                cmd2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                cmd2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                cmd2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                cmd2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                cmd2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                cmd2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                cmd2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                cmd2.Parameters("user_name").Value = user_name
                cmd2.Parameters("date").Value = workout_date
                cmd2.Parameters("exercise").Value = thisexercise
                ' The second insert reuses the connection opened for the first.
                cmd2.Parameters("set_number").Value = exSet2
                cmd2.Parameters("weight").Value = exWeight2
                cmd2.Parameters("reps").Value = exReps2

                ' execute the insert command
                cmd2.ExecuteNonQuery()

                'insert the record for set #3
                cmd3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                cmd3.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                cmd3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                cmd3.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                cmd3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                cmd3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                cmd3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                cmd3.Parameters("user_name").Value = user_name
                cmd3.Parameters("date").Value = workout_date
                cmd3.Parameters("exercise").Value = thisexercise
                ' Once this third insert runs, all three grid rows are in the table, with blank
                ' rows stored as zeros.
                cmd3.Parameters("set_number").Value = exSet3
                cmd3.Parameters("weight").Value = exWeight3
                cmd3.Parameters("reps").Value = exReps3

                ' execute the insert command
                cmd3.ExecuteNonQuery()

            Catch sqlexception As SqlCeException
                ' Shows the database error text. The grid keeps what was entered, with blanks
                ' already turned into 0.
                MsgBox("Your " & thisexercise & " sets could not be saved. " & sqlexception.Message, , "Workout Wizard")
                ' Reset so the save key works again. Exit Sub still runs the Finally block, which
                ' closes the connection.
                savecounter = 0
                Exit Sub
            Finally
                ' If Open itself failed, the connection never reached the Open state and is left
                ' as it is.
                If conn.State = ConnectionState.Open Then
                    conn.Close()
                End If
            End Try
            ' This confirmation appears only when the inserts ran without a SqlCeException; on
            ' an error the handler above reports it and leaves the sheet as entered.
            Dim answer As MsgBoxResult
            ' Reached only after all three inserts succeeded; the two blocks below handle the Yes
            ' and No answers.
            answer = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")
            ' Yes keeps the form for another group of sets: the grid and its integer copies are
            ' emptied, CheckBox1 is unchecked, and focus returns to TextBox1. If CheckBox1 was
            ' checked, unchecking it raises CheckStateChanged. With checkboxcounter at 1 from the
            ' check that autofilled, that handler clears the already empty grid and sets the
            ' counter back to 0, so the next check autofills again.
            If (answer = vbYes) Then


                'if answer is yes, add more sets, Sheet is erased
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

                'erases the currently selected checkbox
                CheckBox1.CheckState = CheckState.Unchecked

                'set focus on TextBox1
                TextBox1.Focus()
            End If

            ' No empties the grid and unchecks CheckBox1 exactly as the Yes block does, with the
            ' same CheckStateChanged effect, before the form is hidden.
            If (answer = vbNo) Then

                'if answer is no, clear the sheet and hide it

                'remove current values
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

                'erases the currently selected checkbox
                CheckBox1.CheckState = CheckState.Unchecked

                ' Hide keeps this instance, so savecounter, checkboxcounter and the other fields
                ' keep their values until the form is shown again.
                Me.Hide()
            End If
            ' Runs after either answer and reopens the save key. The SqlCeException path resets it
            ' separately because it leaves early.
            savecounter = 0
        End If
    End Sub


    ''' <summary>
    ''' Each CheckStateChanged switches between filling and clearing, driven by checkboxcounter
    ''' rather than by whether the box is now checked. Example: checking runs autofill and sets the
    ''' counter to 1; unchecking clears all nine boxes, refocuses TextBox1 and sets the counter back
    ''' to 0. The save handler's uncheck also passes through here.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged

        If (checkboxcounter = 0) Then
            ' The counter moves to 1 only after autofill returns. Autofill has no Catch, so a
            ' database exception leaves this handler before the increment and the counter stays at
            ' 0.
            autofill()
            checkboxcounter = checkboxcounter + 1
        Else



            ' Clearing branch: the same reset as in the save handler, with text and integer copies
            ' emptied together.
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

            'set focus on TextBox1
            TextBox1.Focus()

            ' Back to 0 so the next state change autofills again.
            checkboxcounter = 0

        End If


    End Sub
    ''' <summary>
    ''' Fills the grid from the three rows of the last save for this exercise, newest date first and
    ''' newest exercise_id first within a date. Only the Text properties are set here.
    ''' </summary>
    Sub autofill()

        ' One more than the number of rows read. It picks the grid slot for each row, and if it is
        ' still 1 after the loop, no rows came back.
        Dim tempcounter As Integer = 1
        ' Date of the first, newest row; a row with any other date ends the loop.
        Dim lastdate As Date

        ' Set here as well as in the save handler, since autofill can run before any save has
        ' assigned thisexercise.
        thisexercise = "Tricep Bench Dips"

        'clear out old textbox values
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""
        SET1 = 0 : WEIGHT1 = 0 : REPS1 = 0
        SET2 = 0 : WEIGHT2 = 0 : REPS2 = 0
        SET3 = 0 : WEIGHT3 = 0 : REPS3 = 0

        Dim cmd4 As SqlCeCommand
        Dim conn4 As SqlCeConnection
        Dim dr4 As SqlCeDataReader = Nothing
        ' Same database file as the save handler. The grid is already blank at this point, so if
        ' opening the file or running the query fails, the grid stays empty when the exception
        ' leaves autofill.
        conn4 = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        Try
        ' Opened inside the Try so the Finally block closes it even when the query fails.
        conn4.Open()
        Dim strsql As String
        ' Rows of several saves on the same day come newest exercise_id first, so the last save
        ' comes first, its third row first. Example: two saves today, each with sets 1, 2, 3,
        ' fill the three slots with sets 1, 2 and 3 of the second save.
        strsql = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        strsql = strsql & "(exercise = ?"
        strsql = strsql & ")"
        strsql = strsql & "  ORDER BY date DESC,exercise_id DESC"

        cmd4 = New SqlCeCommand(strsql, conn4)
        ' The single ? marker takes this one parameter, so only rows whose exercise equals the
        ' text set above come back.
        cmd4.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35)).Value = thisexercise
        dr4 = cmd4.ExecuteReader()
        ' Blank grid rows are saved as (0, 0, 0) and read back. Example: a save with only set 1
        ' filled stores (1, w, r), (0, 0, 0) and (0, 0, 0), so slot 1 holds set 1 and slots 2 and
        ' 3 stay blank. Only rows of the newest date are used, and rows after the third are read
        ' but not used.
        While dr4.Read()
            ' SET1 to REPS3 are reset above. A slot the reader does not reach stays 0.
            If tempcounter = 1 Then
                ' The first row fixes the date that all used rows must share.
                lastdate = CDate(dr4("date"))
            ElseIf CDate(dr4("date")) <> lastdate Then
                ' The loop stops at the first row from an earlier date, so rows from an earlier
                ' day never fill a slot. Example: if the newest date has only one row, that row
                ' fills slot 3, and slots 1 and 2 stay 0 and show blank.
                Exit While
            End If
            ' Slots fill in reverse read order: the first row read goes to slot 3 (TextBox7b to
            ' TextBox9), the second to slot 2, and the third to slot 1 (TextBox1 to TextBox3).
            ' Example: rows read as set 3, set 2, set 1 put set 1 back in the first grid row.
            If tempcounter = 3 Then
                SET1 = CType(dr4("set_number"), Integer)
                WEIGHT1 = CType(dr4("weight"), Integer)
                REPS1 = CType(dr4("reps"), Integer)
            ElseIf tempcounter = 2 Then
                SET2 = CType(dr4("set_number"), Integer)
                WEIGHT2 = CType(dr4("weight"), Integer)
                REPS2 = CType(dr4("reps"), Integer)
            ElseIf tempcounter = 1 Then
                SET3 = CType(dr4("set_number"), Integer)
                WEIGHT3 = CType(dr4("weight"), Integer)
                REPS3 = CType(dr4("reps"), Integer)
            End If
            ' Keeps counting past 3, so later rows of the same date are passed over without
            ' touching the slots.
            tempcounter = tempcounter + 1
        End While

        Finally
            If dr4 IsNot Nothing Then
                dr4.Close()
            End If
            ' Called even when Open failed; closing a connection that is not open does nothing.
            conn4.Close()
        End Try

        ' The message shows when no row was read.
        If (tempcounter = 1) Then
            ' No row was read, so all nine slots are still 0 and every box below ends up blank.
            MsgBox("Sorry, There are no entries to display for this exercise.", , "Workout Wizard")
        End If

        ' Each slot goes into its box as text, and a value of 0 is then turned back into an empty
        ' box. Example: SET1 = 1 shows "1", while WEIGHT1 = 0 shows nothing, so a saved weight of
        ' 0 looks the same as a blank.
        TextBox1.Text = SET1
        ' The text "0" compares equal to the number 0, which is what blanks the box.
        If (TextBox1.Text = 0) Then
            TextBox1.Text = ""
        End If

        TextBox2.Text = WEIGHT1
        If (TextBox2.Text = 0) Then
            TextBox2.Text = ""
        End If

        TextBox3.Text = REPS1
        If (TextBox3.Text = 0) Then
            TextBox3.Text = ""
        End If


        ' Slot 2 goes to the second grid row, TextBox4b to TextBox6.
        TextBox4b.Text = SET2
        If (TextBox4b.Text = 0) Then
            TextBox4b.Text = ""
        End If

        TextBox5.Text = WEIGHT2
        If (TextBox5.Text = 0) Then
            TextBox5.Text = ""
        End If

        TextBox6.Text = REPS2
        If (TextBox6.Text = 0) Then
            TextBox6.Text = ""
        End If


        ' Slot 3 goes to the third grid row, TextBox7b to TextBox9. The integer copies stay
        ' unchanged until a digit tap updates them or the save handler reparses the text.
        TextBox7b.Text = SET3
        If (TextBox7b.Text = 0) Then
            TextBox7b.Text = ""
        End If

        TextBox8.Text = WEIGHT3
        If (TextBox8.Text = 0) Then
            TextBox8.Text = ""
        End If

        TextBox9.Text = REPS3
        If (TextBox9.Text = 0) Then
            TextBox9.Text = ""
        End If


    End Sub
End Class
