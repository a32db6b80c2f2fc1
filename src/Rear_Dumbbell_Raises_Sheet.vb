' Runs a data-entry sheet for one exercise: nine text boxes, laid out as three lines of set
' number, weight and reps, are filled through on-screen digit, clear, next-box and save images,
' then saved as three rows in a local SQL Server Compact table. Each digit image appends to
' whichever box has focus and mirrors the number into an Integer field, while clrcounter tracks
' whether the clear image was just pressed so that a second press in a row empties every box.
' Saving reads all nine boxes and inserts one row per line with today's date and the exercise
' name. It then asks whether more sets follow, and either resets the sheet or hides it. A check
' box alternates between autofill, which reloads the lines of the newest saved date for this
' exercise, and clearing the boxes, with checkboxcounter remembering which of the two comes next.
Imports System.Data.SqlServerCe

Public Class Rear_Dumbbell_Raises_Sheet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Integer mirrors of the nine boxes. Each digit press refreshes the mirror of the focused box,
    ''' and every clear path sets them to 0. The save handler rereads all of them from the box text,
    ''' so text written by autofill, which does not touch these fields, is still what gets saved.
    ''' </summary>
    Dim textbox1Value As Integer
    Dim textbox2Value As Integer
    Dim textbox3Value As Integer
    ''' <summary>
    ''' The 4b and 7b boxes are the set-number boxes of the second and third lines, as the save
    ''' mapping to exSet2 and exSet3 shows.
    ''' </summary>
    Dim textbox4bValue As Integer
    Dim textbox5Value As Integer
    Dim textbox6Value As Integer
    Dim textbox7bValue As Integer
    Dim textbox8Value As Integer
    Dim textbox9Value As Integer

    ''' <summary>
    ''' Holds 1 only right after the clear image emptied the focused box. Any digit press, or any
    ''' box gaining focus, puts it back to 0, so the clear-all needs two clear presses with nothing
    ''' in between.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' Holds 1 while a save is in progress, so that the save handler's body is skipped if it is
    ''' entered again before the save and its prompts finish. It is reset to 0 on both the failure
    ''' path and the normal path.
    ''' </summary>
    Dim savecounter As Integer = 0
    Dim user_name As String
    ''' <summary>
    ''' Set to Date.Today at save, so the three rows of one save share a date with no time part;
    ''' autofill groups rows by exact date equality.
    ''' </summary>
    Dim workout_date As Date
    ''' <summary>
    ''' Serves as both the saved exercise value and the autofill filter. The save handler and
    ''' autofill each assign the same literal before use, so the two must stay identical for saved
    ''' rows to be found again.
    ''' </summary>
    Dim thisexercise As String

    Dim exSet1, exWeight1, exReps1, exSet2, exWeight2, exReps2, exReps3, exWeight3, exSet3 As Integer

    ''' <summary>
    ''' A value of 0 means the next check-state change runs autofill, and 1 means it clears the
    ''' boxes. It flips on every change and never reads the actual CheckState, so it only matches
    ''' the box while every change goes through the handler.
    ''' </summary>
    Dim checkboxcounter As Integer = 0
    ''' <summary>
    ''' Filled by autofill with the three lines of the last save, in the same row order as the boxes.
    ''' </summary>
    Dim SET1, WEIGHT1, REPS1, SET2, WEIGHT2, REPS2, SET3, WEIGHT3, REPS3 As Integer

    ''' <summary>
    ''' Entry point that starts the message loop with a new instance of this sheet as the main form;
    ''' the process ends when that form closes.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New Rear_Dumbbell_Raises_Sheet)
    End Sub

    ''' <summary>
    ''' Opens a fresh WorkoutWizard and keeps it in the shared formTracker slot, so only the newest
    ''' instance is tracked.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        ' When the slot already holds a wizard, that instance is closed before being replaced,
        ' rather than being shown again.
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub
    Private Sub Rear_Dumbbell_Raises_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Focus()
    End Sub
    ''' <summary>
    ''' Digit 1 image. Like the other nine digit handlers, it appends its digit to the focused box,
    ''' restarts the box at that digit when the number would exceed 10000, and mirrors the result
    ''' into the box's Integer field.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

        ' A digit press cancels a pending clear-all, so a clear, then a digit, then a clear
        ' empties only the focused box again.
        clrcounter = 0


        ' Each block tests its own box's Focused flag; only one box can hold focus, so at most one
        ' block changes anything per press.
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "1"

            ' The text is compared as a number. For example, "1000" plus this press gives "10001",
            ' which is above 10000, so the box restarts at "1"; "1000" followed by a 0 press gives
            ' "10000", which is kept.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If
            ' The text is converted into the Integer mirror. Keypad-built text is at most 10000
            ' after the check above, so this conversion stays well inside Integer range.
            textbox1Value = TextBox1.Text
        End If

        ' The same append, limit and mirror steps follow for each of the other eight boxes, in the
        ' order 2, 3, 4b, 5, 6, 7b, 8, 9.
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
    ''' Digit 2 image, with the same steps as the 1 image. An overflow restarts the box at "2", for
    ''' example "5000" plus 2 gives "50002", which is reset to "2".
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
    ''' Digit 3 image, with the same append, limit-at-10000 and mirror steps; an overflow restarts
    ''' the box at "3".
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
    ''' Digit 4 image, with the same append, limit-at-10000 and mirror steps; an overflow restarts
    ''' the box at "4".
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
    ''' Digit 5 image, with the same append, limit-at-10000 and mirror steps; an overflow restarts
    ''' the box at "5".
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
    ''' Digit 6 image, with the same append, limit-at-10000 and mirror steps; an overflow restarts
    ''' the box at "6".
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
    ''' Digit 7 image, with the same append, limit-at-10000 and mirror steps; an overflow restarts
    ''' the box at "7".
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
    ''' Digit 8 image, with the same append, limit-at-10000 and mirror steps; an overflow restarts
    ''' the box at "8".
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
    ''' Digit 9 image, with the same append, limit-at-10000 and mirror steps; an overflow restarts
    ''' the box at "9".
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
    ''' Digit 0 image. Leading zeros stay in the text, so an empty box followed by 0 then 5 shows
    ''' "05" while the mirror holds 5. An overflow restarts the box at "0".
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0

        If TextBox1.Focused Then
            ' "1000" followed by this press becomes "10000", the largest value the limit keeps;
            ' any further digit exceeds it and resets the box.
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

    ''' <summary>
    ''' Clear image. The first press empties only the focused box and arms clrcounter; a second
    ''' press in a row empties all nine boxes and their mirrors.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click

        ' This clear-all branch runs before the per-box checks, so the press that clears
        ' everything still reaches the focused-box blocks below.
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
            ' If TextBox1 takes focus here, the TextBox1 block below runs on the already empty box
            ' and sets clrcounter back to 1, so a further clear press again empties all boxes.
            TextBox1.Focus()
        End If


        ' On a first press the focused box is emptied and its mirror zeroed, and clrcounter is
        ' armed so that the next clear press clears everything.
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

    ''' <summary>
    ''' Gaining focus cancels a pending clear-all. As a result, two clear presses only empty every
    ''' box when no box changed focus between them; the eight handlers that follow do the same for
    ''' their boxes.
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
    ''' Next-box image. It moves focus one box forward in the order 1, 2, 3, 4b, 5, 6, 7b, 8, 9, and
    ''' wraps from 9 back to 1.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' Marks that focus has already moved on this press. Without it, moving from TextBox1 to
        ' TextBox2 would make the TextBox2 test true as well, and focus would chain onward in a
        ' single press.
        Dim tabcounter As Integer
        tabcounter = 0
        If TextBox1.Focused And tabcounter = 0 Then
            TextBox2.Focus()
            tabcounter = 1
        End If
        If TextBox2.Focused And tabcounter = 0 Then
            TextBox3.Focus()
            tabcounter = 1
        End If
        If TextBox3.Focused And tabcounter = 0 Then
            TextBox4b.Focus()
            tabcounter = 1
        End If
        If TextBox4b.Focused And tabcounter = 0 Then
            TextBox5.Focus()
            tabcounter = 1
        End If
        If TextBox5.Focused And tabcounter = 0 Then
            TextBox6.Focus()
            tabcounter = 1
        End If
        If TextBox6.Focused And tabcounter = 0 Then
            TextBox7b.Focus()
            tabcounter = 1
        End If
        If TextBox7b.Focused And tabcounter = 0 Then
            TextBox8.Focus()
            tabcounter = 1
        End If
        If TextBox8.Focused And tabcounter = 0 Then
            TextBox9.Focus()
            tabcounter = 1
        End If
        ' The last box wraps to the first. Because the earlier tests have already run, tabcounter
        ' is what stops the wrap from moving focus on again.
        If TextBox9.Focused And tabcounter = 0 Then
            TextBox1.Focus()
            tabcounter = 1
        End If
    End Sub

    ''' <summary>
    ''' Save image. It writes the three lines as three rows, then lets the user start another group
    ''' of sets or leave the sheet.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        ' Any entry while savecounter is 1 does nothing, which keeps the same lines from being
        ' inserted twice before this run finishes.
        If savecounter = 0 Then
            savecounter = 1
            ' Each empty box is given the text "0" so that the conversion below has a number to
            ' read; a line left blank is therefore saved as 0, 0, 0.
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

            ' The mirrors are rebuilt from the box text here, so values placed in the boxes by
            ' autofill, which does not set the mirrors, are saved as shown.
            textbox1Value = TextBox1.Text
            textbox2Value = TextBox2.Text
            textbox3Value = TextBox3.Text
            textbox4bValue = TextBox4b.Text
            textbox5Value = TextBox5.Text
            textbox6Value = TextBox6.Text
            textbox7bValue = TextBox7b.Text
            textbox8Value = TextBox8.Text
            textbox9Value = TextBox9.Text

            ' Line mapping: each group of three boxes becomes one row's set_number, weight and
            ' reps.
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


            ' Date.Today has no time part, so all rows saved on the same day compare equal in
            ' autofill's date check.
            workout_date = Date.Today

            Dim response As MsgBoxResult
            user_name = "xxx"
            thisexercise = "Rear Dumbbell Raises"
            ' Starts as Nothing so that the Finally block can refer to it whatever happens inside
            ' the Try.
            Dim mconn As SqlCeConnection = Nothing

            Try
                ' A connection to the local database file. The same file is opened again in
                ' autofill, and the two connection strings must name the same file.
                mconn = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
                ' All three commands are created on the one connection, so their inserts share the
                ' single Open call below.
                Dim InsertData1 As SqlCeCommand = mconn.CreateCommand()
                Dim InsertData2 As SqlCeCommand = mconn.CreateCommand()
                Dim InsertData3 As SqlCeCommand = mconn.CreateCommand()


                ' The ? markers are filled in the order the parameters are added, so the Add calls
                ' below must follow the column order of the column list. The parameter names serve
                ' only to set the values.
                InsertData1.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                ' The name and exercise parameters are fixed-width NChar, at 30 and 35 characters.
                InsertData1.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                InsertData1.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                InsertData1.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                InsertData1.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                InsertData1.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                InsertData1.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                InsertData1.Parameters("user_name").Value = user_name
                InsertData1.Parameters("date").Value = workout_date
                InsertData1.Parameters("exercise").Value = thisexercise
                InsertData1.Parameters("set_number").Value = exSet1
                InsertData1.Parameters("weight").Value = exWeight1
                InsertData1.Parameters("reps").Value = exReps1
                ' The connection is opened once, just before the first insert; the second and
                ' third inserts run on it without reopening.
                mconn.Open()
                ' Each insert is written on its own. If a later one throws, the rows already
                ' inserted stay in the table, and the Catch still shows the could-not-be-saved
                ' message.
                InsertData1.ExecuteNonQuery()


                ' The second line is built the same way from the exSet2, exWeight2 and exReps2
                ' values.
                InsertData2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                InsertData2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                InsertData2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                InsertData2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                InsertData2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                InsertData2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                InsertData2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                InsertData2.Parameters("user_name").Value = user_name
                InsertData2.Parameters("date").Value = workout_date
                InsertData2.Parameters("exercise").Value = thisexercise
                InsertData2.Parameters("set_number").Value = exSet2
                InsertData2.Parameters("weight").Value = exWeight2
                InsertData2.Parameters("reps").Value = exReps2
                InsertData2.ExecuteNonQuery()

                ' The third line is built the same way from the exSet3, exWeight3 and exReps3
                ' values.
                InsertData3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                InsertData3.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                InsertData3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                InsertData3.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                InsertData3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                InsertData3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                InsertData3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                InsertData3.Parameters("user_name").Value = user_name
                InsertData3.Parameters("date").Value = workout_date
                InsertData3.Parameters("exercise").Value = thisexercise
                InsertData3.Parameters("set_number").Value = exSet3
                InsertData3.Parameters("weight").Value = exWeight3
                InsertData3.Parameters("reps").Value = exReps3
                InsertData3.ExecuteNonQuery()

            Catch myexception As SqlCeException
                ' On a database error the user is told, and savecounter is released so that the
                ' save can be retried. The boxes keep their text, including any "0" filled in
                ' above.
                MsgBox("Your " + thisexercise + " sets could not be saved. " + myexception.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                savecounter = 0
                ' Exit Sub skips the prompt and the reset below, but the Finally block still runs
                ' and closes the connection.
                Exit Sub
            Finally
                ' The connection is closed on both the success path and the failure path; its
                ' state is checked first, because an earlier failure can leave it unopened.
                If mconn.State = ConnectionState.Open Then mconn.Close()
            End Try

            ' This prompt is reached only when all three inserts succeeded, since the Catch leaves
            ' the method.
            response = MsgBox("Your " + thisexercise + " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")

            ' Yes keeps the sheet open: it empties all boxes and mirrors, unchecks the autofill
            ' box, and returns focus to the first box for the next group of sets.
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
                ' If the box was checked, this change raises CheckStateChanged. With
                ' checkboxcounter at 1, that takes the clear branch and resets the counter to 0,
                ' which keeps the two in step; an unchecked box raises no event.
                CheckBox1.CheckState = CheckState.Unchecked
                TextBox1.Focus()

            End If
            ' No performs the same reset but hides the sheet instead of refocusing it.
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
                ' Hide keeps this form instance and its fields alive rather than closing it.
                Me.Hide()
            End If
            ' Releases the guard after either answer so that the next save press is handled.
            savecounter = 0

        End If
    End Sub

    ''' <summary>
    ''' The first change after a reset runs autofill, and the next one clears the boxes; the
    ''' counter, not the check state, picks the branch. For example, a check fills the boxes and
    ''' sets the counter to 1, and an uncheck then clears them and sets it to 0.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        If checkboxcounter = 0 Then

            ' Autofill replaces whatever the boxes held with the newest saved lines, or with
            ' blanks when none exist, but it leaves the Integer mirrors unchanged.
            autofill()
            checkboxcounter = checkboxcounter + 1
        Else
            ' This branch empties every box and mirror and returns focus to the first box, in the
            ' same way as the clear-all.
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
    ''' Fills the three rows from the newest date's entries for this exercise. Rows from any user_name
    ''' match; only the exercise column filters.
    ''' </summary>
    Public Sub autofill()
        ' Counts the rows read so far for the newest date. Rows 1, 2 and 3 are written to the
        ' third, second and first lines; a fourth or later row of the same date is read but not
        ' stored.
        Dim counter As Integer = 1
        Dim lastDate As Date
        thisexercise = "Rear Dumbbell Raises"
        ' The fields are zeroed first, so a line with no matching row ends up shown as blank by
        ' the zero-to-blank step at the end.
        SET1 = 0 : WEIGHT1 = 0 : REPS1 = 0
        SET2 = 0 : WEIGHT2 = 0 : REPS2 = 0
        SET3 = 0 : WEIGHT3 = 0 : REPS3 = 0
        ' The boxes are emptied before the query, so they are blank while it runs and whenever no
        ' rows are found.
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""
        Dim myconn As SqlCeConnection
        ' Opens the same database file that the save handler writes to; this connection is closed
        ' right after the read loop.
        myconn = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        myconn.Open()
        Dim sqlcmd As SqlCeCommand
        Dim results As SqlCeDataReader
        Dim traceToday As String
        ' Rows come newest date first, and within a date newest row first; only the first three are
        ' used. Each save writes its three lines, blank sets as 0, 0, 0, so these are the last
        ' save's lines, third line first. Older dates are not used.
        traceToday = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        traceToday = traceToday & "(exercise = ?"
        traceToday = traceToday & ")  ORDER BY date DESC,exercise_id DESC"
        sqlcmd = New SqlCeCommand(traceToday, myconn)
        ' The exercise name is passed as a parameter matching the NChar(35) column used by the
        ' inserts.
        sqlcmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        sqlcmd.Parameters("exercise").Value = thisexercise
        results = sqlcmd.ExecuteReader()

        While results.Read()

            ' The first row fixes the date that the following rows must share.
            If counter = 1 Then lastDate = results("date")
            ' Reading stops at the first row with a different date, so fewer than three rows on
            ' the newest date leaves the remaining lines at 0.
            If results("date") <> lastDate Then Exit While
            If counter = 3 Then
                SET1 = CInt(results("set_number"))
                WEIGHT1 = CInt(results("weight"))
                REPS1 = CInt(results("reps"))
            ElseIf counter = 2 Then
                SET2 = CInt(results("set_number"))
                WEIGHT2 = CInt(results("weight"))
                REPS2 = CInt(results("reps"))
            ElseIf counter = 1 Then
                SET3 = CInt(results("set_number"))
                WEIGHT3 = CInt(results("weight"))
                REPS3 = CInt(results("reps"))
            End If
            counter = counter + 1
        End While

        ' The reader is closed before the connection, and both are closed before any message box
        ' appears.
        results.Close()
        myconn.Close()

        ' counter is still 1 when no row was found.
        If counter = 1 Then
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
        End If

        ' Each number is written as text and then blanked if it is 0. A line saved with empty
        ' boxes, which became 0, therefore returns as empty, and so does a value the user actually
        ' entered as 0.
        TextBox1.Text = SET1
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
