' Gives a keypad-driven sheet for logging up to three sets of leg curls, each line holding set
' number, weight and reps in three text boxes. Picture-box keys append digits to whichever field
' holds focus, move focus round the nine fields, or clear the focused field and then, on a second
' press in a row, all of them, keeping an integer copy of each field in step. The save key writes
' the three lines as three rows of workout_ppc in one SQL Server Compact transaction dated today,
' then clears the sheet for more sets or hides it. Ticking the check box calls autofill, which
' reads the newest day's last three rows for this exercise back into the fields, and the next
' state change clears them. Counters held in fields guard the clear key, the save key and this
' fill-then-clear alternation.
Imports System.Data.SqlTypes
Imports System.Data.SqlServerCe

Public Class Leg_Curls_Sheet

    ''' <summary>
    ''' Integer copies of the nine fields: 1 to 3 are line one (set, weight, reps), 4b to 6 line
    ''' two, 7b to 9 line three. Digit, clear and save keep them in step; autofill changes only the
    ''' Text, and save re-reads every Text before using these.
    ''' </summary>
    Private textbox1Value As Integer
    Private textbox2Value As Integer
    Private textbox3Value As Integer
    Private textbox4bValue As Integer
    Private textbox5Value As Integer
    Private textbox6Value As Integer
    Private textbox7bValue As Integer
    Private textbox8Value As Integer
    Private textbox9Value As Integer
    ''' <summary>
    ''' A value of 1 arms clear-all. It is set when a clear press empties the focused field, and any
    ''' digit press or any field gaining focus puts it back to 0, so only two clear presses with
    ''' nothing between them clear all nine fields.
    ''' </summary>
    Private clrcounter As Integer = 0
    Private savecounter As Integer = 0
    ' Variables to hold data for saving 
    Private user_name As String
    ''' <summary>
    ''' Filled with DateTime.Today, which has no time part, so every row saved on one day carries
    ''' the same value; autofill depends on that when it stops at the first row whose date differs.
    ''' </summary>
    Private workout_date As Date
    ''' <summary>
    ''' Set to the same fixed exercise name by both save and autofill; it is the value written to
    ''' and matched in the exercise column, and it appears in the save messages.
    ''' </summary>
    Private thisexercise As String

    ''' <summary>
    ''' Line one's values as bound to the first insert; each is the field's number, or 0 for a field
    ''' that was left blank.
    ''' </summary>
    Private exSet1 As Integer
    Private exWeight1 As Integer
    Private exReps1 As Integer

    ''' <summary>
    ''' Line two, from TextBox4b, TextBox5 and TextBox6, is bound to the second insert.
    ''' </summary>
    Private exSet2 As Integer
    Private exWeight2 As Integer
    Private exReps2 As Integer

    ''' <summary>
    ''' Line three, from TextBox7b, TextBox8 and TextBox9, is bound to the third insert.
    ''' </summary>
    Private exSet3 As Integer
    Private exWeight3 As Integer
    Private exReps3 As Integer

    ' Variables to hold data for autofill 
    Private checkboxcounter As Integer = 0

    ''' <summary>
    ''' These hold the last save's three rows read by autofill. A 0 is shown as a blank field.
    ''' </summary>
    Private SET1 As Integer
    Private WEIGHT1 As Integer
    Private REPS1 As Integer

    ''' <summary>
    ''' SET2 to REPS2 fill the middle line from the second row read, and SET3 to REPS3 fill the
    ''' bottom line from the first, newest row.
    ''' </summary>
    Private SET2 As Integer
    Private WEIGHT2 As Integer
    Private REPS2 As Integer

    Private SET3 As Integer
    Private WEIGHT3 As Integer
    Private REPS3 As Integer

    ''' <summary>
    ''' Runs this sheet as the main form; Application.Run returns when the form is closed, and
    ''' hiding it with Me.Hide does not end the run.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New Leg_Curls_Sheet())
    End Sub

    ''' <summary>
    ''' Opens a fresh WorkoutWizard from the menu. The form is held in the shared
    ''' formTracker.frmWorkoutWizard reference, and an existing one is closed before the reference
    ''' is replaced, so the old instance is not left open behind the new one.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If (formTracker.frmWorkoutWizard Is Nothing) Then
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        End If

        formTracker.frmWorkoutWizard.Show()
    End Sub

    ''' <summary>
    ''' Puts the cursor in line one's set field so the keypad has a target at once; the digit and
    ''' clear keys change only a field that holds focus.
    ''' </summary>
    Private Sub Leg_Curls_Sheet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Focus()
    End Sub


    'event handler for the picturebox to display a "1" depending on which textbox is focused
    Private Sub PictureBox1_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

        ' A digit press cancels a pending clear-all, so the next clear press empties only the
        ' focused field again.
        clrcounter = 0

        ' Only one text box can hold focus at a time, so at most one of these nine blocks runs; if
        ' no field has focus the click changes nothing.
        If TextBox1.Focused = True Then
            ' The + between two strings concatenates: with "12" in the field this gives "121", and
            ' an empty field becomes "1".
            TextBox1.Text = TextBox1.Text + "1"
            ' Comparing the text with an Integer converts it to a number, which caps every field
            ' at 10000: "1000" then 1 is 10001, over the cap, so the field restarts as just "1".
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If

            ' CInt stores the number now shown, so the copy matches the field after each press.
            textbox1Value = CInt(TextBox1.Text)

        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "1"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "1"
            End If

            textbox2Value = CInt(TextBox2.Text)

        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "1"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "1"
            End If

            textbox3Value = CInt(TextBox3.Text)

        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "1"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "1"
            End If

            textbox4bValue = CInt(TextBox4b.Text)

        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "1"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "1"
            End If

            textbox5Value = CInt(TextBox5.Text)

        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "1"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "1"
            End If

            textbox6Value = CInt(TextBox6.Text)

        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "1"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "1"
            End If

            textbox7bValue = CInt(TextBox7b.Text)

        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "1"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "1"
            End If

            textbox8Value = CInt(TextBox8.Text)

        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "1"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "1"
            End If

            textbox9Value = CInt(TextBox9.Text)

        End If


    End Sub

    'event handler for the picturebox to display a "2" depending on which textbox is focused
    Private Sub PictureBox2_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click

        clrcounter = 0

        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "2"
            ' Example: "5000" followed by 2 is 50002, above 10000, so the field becomes "2"; "100"
            ' followed by 2 is 1002 and stays.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "2"
            End If

            textbox1Value = CInt(TextBox1.Text)

        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "2"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "2"
            End If

            textbox2Value = CInt(TextBox2.Text)

        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "2"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "2"
            End If

            textbox3Value = CInt(TextBox3.Text)

        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "2"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "2"
            End If

            ' TextBox4b is line two's set field, so this copy is what the second insert writes as
            ' set_number.
            textbox4bValue = CInt(TextBox4b.Text)


        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "2"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "2"
            End If

            textbox5Value = CInt(TextBox5.Text)

        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "2"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "2"
            End If

            textbox6Value = CInt(TextBox6.Text)

        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "2"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "2"
            End If

            textbox7bValue = CInt(TextBox7b.Text)

        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "2"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "2"
            End If

            textbox8Value = CInt(TextBox8.Text)

        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "2"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "2"
            End If

            textbox9Value = CInt(TextBox9.Text)

        End If


    End Sub

    'event handler for the picturebox to display a "3" depending on which textbox is focused
    Private Sub PictureBox3_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click

        clrcounter = 0

        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "3"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "3"
            End If

            textbox1Value = CInt(TextBox1.Text)

        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "3"
            ' Appending 3 to any four-digit entry gives a five-digit number above 10000, so the
            ' field restarts as "3"; shorter entries just grow by one digit.
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "3"
            End If

            textbox2Value = CInt(TextBox2.Text)

        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "3"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "3"
            End If

            textbox3Value = CInt(TextBox3.Text)

        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "3"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "3"
            End If

            textbox4bValue = CInt(TextBox4b.Text)


        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "3"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "3"
            End If

            textbox5Value = CInt(TextBox5.Text)

        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "3"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "3"
            End If

            textbox6Value = CInt(TextBox6.Text)

        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "3"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "3"
            End If

            textbox7bValue = CInt(TextBox7b.Text)

        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "3"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "3"
            End If

            textbox8Value = CInt(TextBox8.Text)

        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "3"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "3"
            End If

            textbox9Value = CInt(TextBox9.Text)

        End If


    End Sub

    'event handler for the picturebox to display a "4" depending on which textbox is focused
    Private Sub PictureBox4_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.Click

        clrcounter = 0

        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "4"
            ' "9" then 4 gives 94 and stays; "2500" then 4 gives 25004, which resets the field to
            ' "4".
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "4"
            End If

            ' CInt turns the kept text into the stored Integer; the cap keeps the value far inside
            ' the Integer range.
            textbox1Value = CInt(TextBox1.Text)

        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "4"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "4"
            End If

            textbox2Value = CInt(TextBox2.Text)

        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "4"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "4"
            End If

            textbox3Value = CInt(TextBox3.Text)

        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "4"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "4"
            End If

            textbox4bValue = CInt(TextBox4b.Text)


        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "4"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "4"
            End If

            textbox5Value = CInt(TextBox5.Text)

        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "4"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "4"
            End If

            textbox6Value = CInt(TextBox6.Text)

        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "4"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "4"
            End If

            textbox7bValue = CInt(TextBox7b.Text)

        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "4"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "4"
            End If

            textbox8Value = CInt(TextBox8.Text)

        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "4"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "4"
            End If

            textbox9Value = CInt(TextBox9.Text)

        End If

    End Sub

    'event handler for the picturebox to display a "5" depending on which textbox is focused
    Private Sub PictureBox5_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.Click

        clrcounter = 0

        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "5"
            ' "999" then 5 is 9995 and stays; one more 5 gives 99955, which restarts the field at
            ' "5".
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "5"
            End If

            textbox1Value = CInt(TextBox1.Text)

        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "5"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "5"
            End If

            textbox2Value = CInt(TextBox2.Text)

        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "5"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "5"
            End If

            textbox3Value = CInt(TextBox3.Text)

        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "5"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "5"
            End If

            textbox4bValue = CInt(TextBox4b.Text)


        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "5"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "5"
            End If

            textbox5Value = CInt(TextBox5.Text)

        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "5"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "5"
            End If

            textbox6Value = CInt(TextBox6.Text)

        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "5"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "5"
            End If

            textbox7bValue = CInt(TextBox7b.Text)

        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "5"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "5"
            End If

            textbox8Value = CInt(TextBox8.Text)

        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "5"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "5"
            End If

            textbox9Value = CInt(TextBox9.Text)

        End If


    End Sub

    'event handler for the picturebox to display a "6" depending on which textbox is focused
    Private Sub PictureBox6_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.Click

        clrcounter = 0

        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "6"
            ' "0" then 6 gives "06"; the comparison reads it as 6, so it stays, and CInt stores 6
            ' while the field still shows the leading zero.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "6"
            End If

            textbox1Value = CInt(TextBox1.Text)

        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "6"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "6"
            End If

            textbox2Value = CInt(TextBox2.Text)

        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "6"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "6"
            End If

            textbox3Value = CInt(TextBox3.Text)

        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "6"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "6"
            End If

            textbox4bValue = CInt(TextBox4b.Text)


        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "6"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "6"
            End If

            textbox5Value = CInt(TextBox5.Text)

        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "6"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "6"
            End If

            textbox6Value = CInt(TextBox6.Text)

        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "6"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "6"
            End If

            textbox7bValue = CInt(TextBox7b.Text)

        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "6"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "6"
            End If

            textbox8Value = CInt(TextBox8.Text)

        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "6"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "6"
            End If

            textbox9Value = CInt(TextBox9.Text)

        End If


    End Sub

    'event handler for the picturebox to display a "7" depending on which textbox is focused
    Private Sub PictureBox7_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox7.Click

        clrcounter = 0

        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "7"
            ' None of the keypad keys removes a single digit, so the reset above 10000 and the
            ' clear key are the only ways the keypad shortens an entry.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "7"
            End If

            textbox1Value = CInt(TextBox1.Text)

        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "7"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "7"
            End If

            textbox2Value = CInt(TextBox2.Text)

        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "7"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "7"
            End If

            textbox3Value = CInt(TextBox3.Text)

        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "7"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "7"
            End If

            textbox4bValue = CInt(TextBox4b.Text)


        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "7"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "7"
            End If

            textbox5Value = CInt(TextBox5.Text)

        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "7"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "7"
            End If

            textbox6Value = CInt(TextBox6.Text)

        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "7"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "7"
            End If

            textbox7bValue = CInt(TextBox7b.Text)

        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "7"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "7"
            End If

            textbox8Value = CInt(TextBox8.Text)

        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "7"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "7"
            End If

            textbox9Value = CInt(TextBox9.Text)

        End If


    End Sub

    'event handler for the picturebox to display a "8" depending on which textbox is focused
    Private Sub PictureBox8_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox8.Click

        clrcounter = 0

        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "8"
            ' "1250" then 8 gives 12508, over the cap, so the field becomes "8".
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "8"
            End If

            textbox1Value = CInt(TextBox1.Text)

        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "8"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "8"
            End If

            textbox2Value = CInt(TextBox2.Text)

        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "8"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "8"
            End If

            textbox3Value = CInt(TextBox3.Text)

        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "8"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "8"
            End If

            textbox4bValue = CInt(TextBox4b.Text)


        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "8"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "8"
            End If

            textbox5Value = CInt(TextBox5.Text)

        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "8"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "8"
            End If

            textbox6Value = CInt(TextBox6.Text)

        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "8"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "8"
            End If

            textbox7bValue = CInt(TextBox7b.Text)

        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "8"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "8"
            End If

            textbox8Value = CInt(TextBox8.Text)

        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "8"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "8"
            End If

            textbox9Value = CInt(TextBox9.Text)

        End If


    End Sub

    'event handler for the picturebox to display a "9" depending on which textbox is focused
    Private Sub PictureBox9_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox9.Click

        clrcounter = 0

        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "9"
            ' The largest four-digit entry, "9999", plus 9 gives 99999 and restarts at "9"; "999"
            ' plus 9 gives 9999 and is kept.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "9"
            End If

            textbox1Value = CInt(TextBox1.Text)

        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "9"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "9"
            End If

            textbox2Value = CInt(TextBox2.Text)

        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "9"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "9"
            End If

            textbox3Value = CInt(TextBox3.Text)

        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "9"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "9"
            End If

            textbox4bValue = CInt(TextBox4b.Text)


        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "9"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "9"
            End If

            textbox5Value = CInt(TextBox5.Text)

        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "9"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "9"
            End If

            textbox6Value = CInt(TextBox6.Text)

        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "9"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "9"
            End If

            textbox7bValue = CInt(TextBox7b.Text)

        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "9"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "9"
            End If

            textbox8Value = CInt(TextBox8.Text)

        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "9"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "9"
            End If

            textbox9Value = CInt(TextBox9.Text)

        End If


    End Sub

    'event handler for the picturebox to display a "0" depending on which textbox is focused
    Private Sub PictureBox10_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox10.Click

        ' The zero key follows the same steps, and it is the only digit whose five-digit result
        ' can stay: "1000" plus 0 is exactly 10000, which passes because the test is strictly
        ' greater.
        clrcounter = 0

        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "0"
            ' "10000" plus 0 is 100000, over the cap, so the field becomes "0"; save stores that
            ' as 0 and autofill would later show it as a blank field.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "0"
            End If

            textbox1Value = CInt(TextBox1.Text)

        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "0"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "0"
            End If

            textbox2Value = CInt(TextBox2.Text)

        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "0"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "0"
            End If

            textbox3Value = CInt(TextBox3.Text)

        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "0"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "0"
            End If

            textbox4bValue = CInt(TextBox4b.Text)


        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "0"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "0"
            End If

            textbox5Value = CInt(TextBox5.Text)

        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "0"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "0"
            End If

            textbox6Value = CInt(TextBox6.Text)

        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "0"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "0"
            End If

            textbox7bValue = CInt(TextBox7b.Text)

        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "0"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "0"
            End If

            textbox8Value = CInt(TextBox8.Text)

        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "0"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "0"
            End If

            textbox9Value = CInt(TextBox9.Text)

        End If


    End Sub

    'event handler for the picturebox that serves as a clear all memory button or a clear focused field
    Private Sub PictureBox12_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox12.Click

        ' Second press in a row: clrcounter is 1 only after a press that emptied a focused field
        ' with no digit or focus change since, and then every field and copy is zeroed.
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
            ' If TextBox1 then holds focus, the TextBox1 block below also runs, empties it again
            ' and sets clrcounter back to 1, so one further press clears all once more.
            TextBox1.Focus()
        End If

        ' First press: empties only the focused field and arms clear-all; the GotFocus handlers
        ' below disarm it when the cursor moves to another field.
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

    'event handlers for each textbox sets the clear counter to 0, so the the clear button clears the textbox's numbers or the feilds in memory 
    Private Sub TextBox1_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        ' This also runs when the clear-all step moves focus back to TextBox1, before that step's
        ' own field check sets the counter again.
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

    'event handler for the picturebox which cycles with each click, focusing the next textbox
    Private Sub PictureBox11_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox11.Click

        ' Records that focus has already moved on this click. Without it, moving from TextBox1 to
        ' TextBox2 would make the next test true as well, and a single click would run down the
        ' whole chain.
        Dim checked As Integer = 0

        ' The tests follow the sheet's order: line one's set, weight and reps, then line two, then
        ' line three.
        If TextBox1.Focused = True And checked = 0 Then
            TextBox2.Focus()
            checked = 1
        End If
        If TextBox2.Focused = True And checked = 0 Then
            TextBox3.Focus()
            checked = 1
        End If
        If TextBox3.Focused = True And checked = 0 Then
            TextBox4b.Focus()
            checked = 1
        End If
        If TextBox4b.Focused = True And checked = 0 Then
            TextBox5.Focus()
            checked = 1
        End If
        If TextBox5.Focused = True And checked = 0 Then
            TextBox6.Focus()
            checked = 1
        End If
        If TextBox6.Focused = True And checked = 0 Then
            TextBox7b.Focus()
            checked = 1
        End If
        If TextBox7b.Focused = True And checked = 0 Then
            TextBox8.Focus()
            checked = 1
        End If
        If TextBox8.Focused = True And checked = 0 Then
            TextBox9.Focus()
            checked = 1
        End If
        ' From the last field the cycle wraps back to the first; with no field focused the click
        ' does nothing.
        If TextBox9.Focused = True And checked = 0 Then
            TextBox1.Focus()
            checked = 1
        End If


    End Sub

    Private Sub PictureBox13_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox13.Click

        ' savecounter stays 1 until the end of the handler or a failed save, including while the
        ' message box is open. A save click that arrives before then does nothing.
        If savecounter = 0 Then
            savecounter = 1

            ' A blank field is given the text "0" (the Integer is converted to a string), so CInt
            ' below never sees an empty string and a blank field is saved as 0.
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

            ' Every field is read again here because autofill changes the Text without touching
            ' the integer copies.
            textbox1Value = CInt(TextBox1.Text)
            textbox2Value = CInt(TextBox2.Text)
            textbox3Value = CInt(TextBox3.Text)

            textbox4bValue = CInt(TextBox4b.Text)
            textbox5Value = CInt(TextBox5.Text)
            textbox6Value = CInt(TextBox6.Text)

            textbox7bValue = CInt(TextBox7b.Text)
            textbox8Value = CInt(TextBox8.Text)
            textbox9Value = CInt(TextBox9.Text)

            ' set variables to text box values 
            exSet1 = textbox1Value
            exWeight1 = textbox2Value
            exReps1 = textbox3Value

            exSet2 = textbox4bValue
            exWeight2 = textbox5Value
            exReps2 = textbox6Value

            exSet3 = textbox7bValue
            exWeight3 = textbox8Value
            exReps3 = textbox9Value

            'variables to make code more readable
            exSet1 = textbox1Value
            exWeight1 = textbox2Value
            exReps1 = textbox3Value

            exSet2 = textbox4bValue
            exWeight2 = textbox5Value
            exReps2 = textbox6Value

            exSet3 = textbox7bValue
            exWeight3 = textbox8Value
            exReps3 = textbox9Value

            ' Get the date 
            workout_date = DateTime.Today

            ' Each saved row gets this fixed user_name; autofill filters only on the exercise
            ' column, not on this value.
            user_name = "xxx"
            ' Must equal the name autofill searches for, or rows saved here would not be found by
            ' it.
            thisexercise = "Leg Curls"

            ' New Sql connection and command object
            Dim SqlConnection As SqlCeConnection = Nothing
            Dim SqlTransaction As SqlCeTransaction = Nothing

            Try
                ' The database file is opened by its path on the device; autofill reads the same
                ' file.
                SqlConnection = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
                ' Three commands on one connection, one per line of the sheet; all three are later
                ' bound to the same transaction.
                Dim SqlCommand = SqlConnection.CreateCommand()
                Dim SqlCommand2 = SqlConnection.CreateCommand()
                Dim SqlCommand3 = SqlConnection.CreateCommand() 'for insert 3 set rows


                ' The ? markers are positional, so the parameters must be added in the column
                ' order named here; the names only serve to set the values below.
                SqlCommand.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number," + _
                    "weight,reps) Values (?,?,?,?,?,?)"

                ' Sql parametars for insert quarry
                Dim Sqlparam1 As SqlCeParameter
                ' NChar sizes 30 for user_name and 35 for exercise are repeated for all three
                ' commands, and autofill binds its exercise parameter with the same type and size.
                Sqlparam1 = New SqlCeParameter("user_name", SqlDbType.NChar, 30)
                SqlCommand.Parameters.Add(Sqlparam1)

                Dim Sqlparam2 As SqlCeParameter
                Sqlparam2 = New SqlCeParameter("date", SqlDbType.DateTime)
                SqlCommand.Parameters.Add(Sqlparam2)

                Dim Sqlparam3 As SqlCeParameter
                Sqlparam3 = New SqlCeParameter("exercise", SqlDbType.NChar, 35)
                SqlCommand.Parameters.Add(Sqlparam3)

                Dim Sqlparam4 As SqlCeParameter
                Sqlparam4 = New SqlCeParameter("set_number", SqlDbType.Int)
                SqlCommand.Parameters.Add(Sqlparam4)

                Dim Sqlparam5 As SqlCeParameter
                Sqlparam5 = New SqlCeParameter("weight", SqlDbType.Int)
                SqlCommand.Parameters.Add(Sqlparam5)

                Dim Sqlparam6 As SqlCeParameter
                Sqlparam6 = New SqlCeParameter("reps", SqlDbType.Int)
                SqlCommand.Parameters.Add(Sqlparam6)

                ' Load sql paramataers
                SqlCommand.Parameters("user_name").Value = user_name
                SqlCommand.Parameters("date").Value = workout_date
                SqlCommand.Parameters("exercise").Value = thisexercise
                SqlCommand.Parameters("set_number").Value = exSet1
                SqlCommand.Parameters("weight").Value = exWeight1
                SqlCommand.Parameters("reps").Value = exReps1

                'Execute quary
                SqlConnection.Open()
                ' The transaction starts only after Open, and all three commands are attached to
                ' it before the first insert runs, so line one's row is undone if line two or
                ' three fails.
                SqlTransaction = SqlConnection.BeginTransaction()
                SqlCommand.Transaction = SqlTransaction
                SqlCommand2.Transaction = SqlTransaction
                SqlCommand3.Transaction = SqlTransaction
                ' Line one is inserted now, before the second and third commands are even built;
                ' it stays uncommitted until Commit.
                SqlCommand.ExecuteNonQuery()

                SqlCommand2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number," + _
                "weight,reps) Values (?,?,?,?,?,?)"

                ' Sql parametars for insert quarry
                Dim Sqlparam2_1 As SqlCeParameter
                Sqlparam2_1 = New SqlCeParameter("user_name", SqlDbType.NChar, 30)
                SqlCommand2.Parameters.Add(Sqlparam2_1)

                Dim Sqlparam2_2 As SqlCeParameter
                Sqlparam2_2 = New SqlCeParameter("date", SqlDbType.DateTime)
                SqlCommand2.Parameters.Add(Sqlparam2_2)

                Dim Sqlparam2_3 As SqlCeParameter
                Sqlparam2_3 = New SqlCeParameter("exercise", SqlDbType.NChar, 35)
                SqlCommand2.Parameters.Add(Sqlparam2_3)

                Dim Sqlparam2_4 As SqlCeParameter
                Sqlparam2_4 = New SqlCeParameter("set_number", SqlDbType.Int)
                SqlCommand2.Parameters.Add(Sqlparam2_4)

                Dim Sqlparam2_5 As SqlCeParameter
                Sqlparam2_5 = New SqlCeParameter("weight", SqlDbType.Int)
                SqlCommand2.Parameters.Add(Sqlparam2_5)

                Dim Sqlparam2_6 As SqlCeParameter
                Sqlparam2_6 = New SqlCeParameter("reps", SqlDbType.Int)
                SqlCommand2.Parameters.Add(Sqlparam2_6)

                ' Load sql paramataers
                SqlCommand2.Parameters("user_name").Value = user_name
                SqlCommand2.Parameters("date").Value = workout_date
                SqlCommand2.Parameters("exercise").Value = thisexercise
                ' set_number takes whatever was entered in line two's first field, not a fixed 2;
                ' a line left blank is still inserted, as a row of zeros.
                SqlCommand2.Parameters("set_number").Value = exSet2
                SqlCommand2.Parameters("weight").Value = exWeight2
                SqlCommand2.Parameters("reps").Value = exReps2


                'Execute quary2
                SqlCommand2.ExecuteNonQuery()

                SqlCommand3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number," + _
               "weight,reps) Values (?,?,?,?,?,?)"

                ' Sql parametars for insert quarry
                Dim Sqlparam3_1 As SqlCeParameter
                Sqlparam3_1 = New SqlCeParameter("user_name", SqlDbType.NChar, 30)
                SqlCommand3.Parameters.Add(Sqlparam3_1)

                Dim Sqlparam3_2 As SqlCeParameter
                Sqlparam3_2 = New SqlCeParameter("date", SqlDbType.DateTime)
                SqlCommand3.Parameters.Add(Sqlparam3_2)

                Dim Sqlparam3_3 As SqlCeParameter
                Sqlparam3_3 = New SqlCeParameter("exercise", SqlDbType.NChar, 35)
                SqlCommand3.Parameters.Add(Sqlparam3_3)

                Dim Sqlparam3_4 As SqlCeParameter
                Sqlparam3_4 = New SqlCeParameter("set_number", SqlDbType.Int)
                SqlCommand3.Parameters.Add(Sqlparam3_4)

                Dim Sqlparam3_5 As SqlCeParameter
                Sqlparam3_5 = New SqlCeParameter("weight", SqlDbType.Int)
                SqlCommand3.Parameters.Add(Sqlparam3_5)

                Dim Sqlparam3_6 As SqlCeParameter
                Sqlparam3_6 = New SqlCeParameter("reps", SqlDbType.Int)
                SqlCommand3.Parameters.Add(Sqlparam3_6)

                ' Load sql paramataers
                SqlCommand3.Parameters("user_name").Value = user_name
                SqlCommand3.Parameters("date").Value = workout_date
                SqlCommand3.Parameters("exercise").Value = thisexercise
                ' The third row comes from line three; rows are inserted in line order, which
                ' autofill later reads back newest first.
                SqlCommand3.Parameters("set_number").Value = exSet3
                SqlCommand3.Parameters("weight").Value = exWeight3
                SqlCommand3.Parameters("reps").Value = exReps3

                'Execute quary3
                SqlCommand3.ExecuteNonQuery()
                ' Commit happens only after all three inserts succeed; from here the rows are
                ' visible to autofill.
                SqlTransaction.Commit()


            Catch sqlexception As SqlCeException
                ' The transaction is still Nothing when the failure came before BeginTransaction,
                ' for example in Open, so there is nothing to roll back.
                If SqlTransaction IsNot Nothing Then
                    SqlTransaction.Rollback()
                End If
                MsgBox("Your " + thisexercise + " sets could not be saved. " + sqlexception.Message, _
                       vbOKOnly, "Workout Wizard")
                ' Re-arms the save key so the user can retry; the fields keep their values, with
                ' former blanks now showing 0.
                savecounter = 0
                ' Exit Sub still runs the Finally block, so the connection is closed before the
                ' handler returns.
                Exit Sub

            Finally
                ' Closes the connection whether the inserts committed or failed; the state check
                ' skips Close when Open never succeeded.
                If SqlConnection.State = ConnectionState.Open Then
                    SqlConnection.Close()
                End If
            End Try

            'give user message about saving the data and provide a menu
            Dim response As MsgBoxResult

            ' Shown only after a successful commit: Yes keeps the sheet open for another three
            ' lines, No hides it.
            response = MsgBox("Your " + thisexercise + " sets have been saved." + _
                              " Will you be adding more sets for this exercise?", _
                              vbYesNo, "Workout Wizard")


            If response = vbYes Then    '   clear text boxes and associated integer memory and begin again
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
                ' Unchecking raises CheckStateChanged only if the box was ticked; that runs the
                ' handler's clearing branch and resets checkboxcounter to 0, so the next tick
                ' fills again.
                CheckBox1.CheckState = CheckState.Unchecked

                TextBox1.Focus()


            End If

            If response = vbNo Then    '   clear text boxes and associated integer memory and hide the sheet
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

                ' Hide keeps the form object and its fields; they were just cleared, so the sheet
                ' is blank if it is shown again.
                Me.Hide()
            End If

            ' Re-arms the save key for the next save on this sheet.
            savecounter = 0

        End If

    End Sub

    'event handler for auto-fill function that calls the method when clicked
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged

        ' The counter alternates on every state change instead of reading CheckState: the first
        ' change fills from the database, the next clears, and so on.
        If checkboxcounter = 0 Then
            autofill()
            checkboxcounter = checkboxcounter + 1
        Else
            ' Clearing branch: fields and copies are zeroed and focus returns to the first field,
            ' ready for typing or for the next fill.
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
    'method to auto-fill
    Public Sub autofill()

        ' Reads past sets of this exercise and fills the nine fields from the first three rows of
        ' the newest date.
        Dim set_cmd As SqlCeCommand
        Dim set_conn As SqlCeConnection
        Dim set_reader As SqlCeDataReader
        ' Row counter starting at 1: rows 1, 2 and 3 fill the bottom, middle and top lines in that
        ' order, and later rows are read but ignored.
        Dim set_iterator As Integer = 1
        ' Holds the date of the first row read, which is the newest saved day.
        Dim lastdate As Date

        thisexercise = "Leg Curls"

        ' All fields and stored values start blank or zero, so a line with no matching row ends up
        ' blank instead of keeping an old entry.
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

        ' Same database file as the save handler; the connection is opened before the query and
        ' closed after the reader.
        set_conn = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        set_conn.Open()

        ' Rows come newest date first, then newest row first within a date.
        Dim set_query As String = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "

        ' Specifies the exercise for query; rows saved from blank fields, all zeros, are read too
        set_query = set_query + "(exercise = ?"

        'Specifies the ORDER for the information to be queried
        set_query = set_query + ")  ORDER BY date DESC,exercise_id DESC"

        'Query Text string is passed to create sql command.
        set_cmd = New SqlCeCommand(set_query, set_conn)
        ' The exercise name is bound with the same type and size used when saving.
        set_cmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35)).Value = thisexercise

        'Sql Reader Object is used to read record set
        set_reader = set_cmd.ExecuteReader()

        'Read Query record set and fill in the text boxes
        While (set_reader.Read)
            ' Only the first three rows of the newest date are used: the last save, its third line
            ' first. If it has fewer than three rows, the rest stay blank. Two saves today, each
            ' with sets 1, 2 and 3, give the second save's sets 1, 2 and 3.
            If (set_iterator = 1) Then lastdate = CDate(set_reader("date"))
            ' Rows are sorted by date first, so the first row with a different date means no more
            ' rows of the newest day follow.
            If CDate(set_reader("date")) <> lastdate Then Exit While
            ' Example: the newest day holds rows with exercise_id 12, 11, 10 and 9. Row 12
            ' (set_iterator 1) fills the bottom line, 11 the middle, 10 the top, and row 9 only
            ' raises set_iterator to 5.
            If (set_iterator = 3) Then
                'SET
                SET1 = CInt(set_reader("set_number"))

                'WEIGHT
                WEIGHT1 = CInt(set_reader("weight"))

                'REPS
                REPS1 = CInt(set_reader("reps"))

            ElseIf (set_iterator = 2) Then
                'SET
                SET2 = CInt(set_reader("set_number"))

                'WEIGHT
                WEIGHT2 = CInt(set_reader("weight"))

                'REPS
                REPS2 = CInt(set_reader("reps"))

            ElseIf (set_iterator = 1) Then
                'SET
                SET3 = CInt(set_reader("set_number"))

                'WEIGHT
                WEIGHT3 = CInt(set_reader("weight"))

                'REPS
                REPS3 = CInt(set_reader("reps"))
            End If

            ' The counter keeps rising for further rows of the same day, so any count above 4 at
            ' the end just means extra rows were skipped.
            set_iterator = set_iterator + 1

        End While

        ' Close Reader
        set_reader.Close()

        'Close Connection
        set_conn.Close()

        'If there are no entires show message for worksheet 1
        If (set_iterator = 1) Then
            ' set_iterator is still 1 only when no row was read.
            MsgBox("Sorry, There are no entries to display for this exercise.", vbOKOnly, "Workout Wizard")
        End If

        ' The Integer is converted to text and then compared with 0 numerically, so a stored 0
        ' shows as a blank field; the integer copies such as textbox1Value are not changed here.
        TextBox1.Text = SET1
        If TextBox1.Text = 0 Then TextBox1.Text = ""
        TextBox2.Text = WEIGHT1
        If TextBox2.Text = 0 Then TextBox2.Text = ""
        TextBox3.Text = REPS1
        If TextBox3.Text = 0 Then TextBox3.Text = ""

        ' Line two gets the second row read, which for a save of sets 1, 2 and 3 entered in order
        ' is that save's middle line.
        TextBox4b.Text = SET2
        If TextBox4b.Text = 0 Then TextBox4b.Text = ""
        TextBox5.Text = WEIGHT2
        If TextBox5.Text = 0 Then TextBox5.Text = ""
        TextBox6.Text = REPS2
        If TextBox6.Text = 0 Then TextBox6.Text = ""

        ' Line three gets the newest row; when nothing was found, all nine fields end blank after
        ' the message above.
        TextBox7b.Text = SET3
        If TextBox7b.Text = 0 Then TextBox7b.Text = ""
        TextBox8.Text = WEIGHT3
        If TextBox8.Text = 0 Then TextBox8.Text = ""
        TextBox9.Text = REPS3
        If TextBox9.Text = 0 Then TextBox9.Text = ""


    End Sub

End Class
