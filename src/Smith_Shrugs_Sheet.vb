' Implements a data-entry form where set, weight and reps for three lines of one exercise are
' keyed in on picture-box keypad keys, stored as three rows in a SQL Server Compact table, and
' optionally refilled from the latest saved day. Every keypad, clear and save action works on
' whichever text box reports Focused, so the handlers assume focus stays in a text box when a
' picture box is clicked. The nine integer fields mirror the nine boxes, and three counters carry
' state between clicks: one for a pending clear-all, one guarding the save, and one deciding what
' the next check box change does. Saving builds three parameterised inserts on one connection. The
' check box handler calls autofill, which reads the same table back by exercise name.
Imports System.Data.SqlServerCe


Public Class Smith_Shrugs_Sheet

    ''' <summary>
    ''' Numeric mirrors of the nine boxes: 1 to 3 are the first line's set, weight and reps, 4b to 6
    ''' the second line and 7b to 9 the third, as the save handler maps them. The keypad and clear
    ''' handlers keep them in step with the box text, but autofill writes only the text.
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
    ''' Is 1 only right after the clear key emptied the focused box; every digit key and every box
    ''' gaining focus sets it back to 0. A clear-all therefore needs two clear presses in a row with
    ''' nothing in between.
    ''' </summary>
    Private clrcounter As Integer = 0
    ''' <summary>
    ''' Is 1 while a save is being processed and 0 otherwise, so a save click that arrives while it
    ''' is 1 does nothing.
    ''' </summary>
    Private savecounter As Integer = 0
    ''' <summary>
    ''' The user name, date and exercise are written into every row of a save; thisexercise is also
    ''' the value autofill filters on.
    ''' </summary>
    Private user_name As String
    Private workout_date As Date
    Private thisexercise As String
    ''' <summary>
    ''' The nine values in insert order, one set/weight/reps triple for each of the three rows a
    ''' save writes.
    ''' </summary>
    Private exSet1 As Integer
    Private exWeight1 As Integer
    Private exReps1 As Integer
    Private exSet2 As Integer
    Private exWeight2 As Integer
    Private exReps2 As Integer
    Private exSet3 As Integer
    Private exWeight3 As Integer
    Private exReps3 As Integer
    ''' <summary>
    ''' Alternates between 0 and 1 on each check box change: at 0 the next change runs autofill, at
    ''' 1 it clears the boxes. It follows the number of changes, not the actual check state.
    ''' </summary>
    Private checkboxcounter As Integer = 0
    ''' <summary>
    ''' Values autofill read back; SET1 to REPS1 come from the third row read and fill TextBox1 to
    ''' TextBox3, and SET3 to REPS3 come from the first row read.
    ''' </summary>
    Private SET1 As Integer
    Private WEIGHT1 As Integer
    Private REPS1 As Integer
    Private SET2 As Integer
    Private WEIGHT2 As Integer
    Private REPS2 As Integer
    Private SET3 As Integer
    Private WEIGHT3 As Integer
    Private REPS3 As Integer

    ''' <summary>
    ''' InitializeComponent creates the controls that every handler below reads, so it has to run
    ''' before any of them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Public Shared Sub Main()
        ' Starts the message loop with a new instance of this form; the loop runs until that form
        ' is closed.
        System.Windows.Forms.Application.Run(New Smith_Shrugs_Sheet())
    End Sub

    ''' <summary>
    ''' Keeps a single WorkoutWizard referenced from formTracker: any existing one is closed before
    ''' a fresh one replaces it and is shown.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If (formTracker.frmWorkoutWizard Is Nothing) Then
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub


    Private Sub Smith_Shrugs_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Puts focus in the first box so that the first keypad press has a target, since the
        ' keypad writes only into a focused box.
        TextBox1.Focus()
    End Sub


    ''' <summary>
    ''' Keypad key 1. Appends the digit to the focused box and keeps the value at or below 10000 by
    ''' restarting the box at this digit. The same pattern repeats for the other nine digit keys. A
    ''' digit press also cancels any pending clear-all.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        clrcounter = 0
        ' Only one control can hold focus, so at most one of these nine branches runs. Because a
        ' digit was just appended, the text is never empty when the comparison below runs.
        If TextBox1.Focused = True Then : TextBox1.Text = TextBox1.Text & "1"
            ' The string is converted to a number to compare with 10000. For example, 1000
            ' followed by 1 gives 10001, which is over the limit, so the box restarts as 1. 1000
            ' followed by 0 gives 10000, which stays.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If
            ' Converts the text to Integer so the mirror matches what the box shows.
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then : TextBox2.Text = TextBox2.Text & "1"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "1"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then : TextBox3.Text = TextBox3.Text & "1"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "1"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then : TextBox4b.Text = TextBox4b.Text & "1"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "1"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then : TextBox5.Text = TextBox5.Text & "1"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "1"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then : TextBox6.Text = TextBox6.Text & "1"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "1"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then : TextBox7b.Text = TextBox7b.Text & "1"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "1"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then : TextBox8.Text = TextBox8.Text & "1"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "1"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then : TextBox9.Text = TextBox9.Text & "1"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "1"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Keypad key 2, following the key 1 pattern: 5000 followed by 2 gives 50002, so the box
    ''' restarts as 2.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0
        If TextBox1.Focused = True Then : TextBox1.Text = TextBox1.Text & "2"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "2"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then : TextBox2.Text = TextBox2.Text & "2"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "2"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then : TextBox3.Text = TextBox3.Text & "2"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "2"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then : TextBox4b.Text = TextBox4b.Text & "2"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "2"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then : TextBox5.Text = TextBox5.Text & "2"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "2"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then : TextBox6.Text = TextBox6.Text & "2"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "2"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then : TextBox7b.Text = TextBox7b.Text & "2"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "2"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then : TextBox8.Text = TextBox8.Text & "2"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "2"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then : TextBox9.Text = TextBox9.Text & "2"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "2"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Keypad key 3, following the same append-and-limit rule. Each branch tests Focused again, so
    ''' a box receives the digit only if it still holds focus.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0
        If TextBox1.Focused = True Then : TextBox1.Text = TextBox1.Text & "3"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "3"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then : TextBox2.Text = TextBox2.Text & "3"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "3"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then : TextBox3.Text = TextBox3.Text & "3"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "3"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then : TextBox4b.Text = TextBox4b.Text & "3"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "3"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then : TextBox5.Text = TextBox5.Text & "3"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "3"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then : TextBox6.Text = TextBox6.Text & "3"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "3"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then : TextBox7b.Text = TextBox7b.Text & "3"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "3"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then : TextBox8.Text = TextBox8.Text & "3"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "3"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then : TextBox9.Text = TextBox9.Text & "3"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "3"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Keypad key 4. For example, 999 followed by 4 gives 9994, which stays because it is not above
    ''' 10000.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0
        If TextBox1.Focused = True Then : TextBox1.Text = TextBox1.Text & "4"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "4"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then : TextBox2.Text = TextBox2.Text & "4"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "4"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then : TextBox3.Text = TextBox3.Text & "4"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "4"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then : TextBox4b.Text = TextBox4b.Text & "4"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "4"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then : TextBox5.Text = TextBox5.Text & "4"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "4"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then : TextBox6.Text = TextBox6.Text & "4"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "4"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then : TextBox7b.Text = TextBox7b.Text & "4"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "4"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then : TextBox8.Text = TextBox8.Text & "4"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "4"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then : TextBox9.Text = TextBox9.Text & "4"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "4"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Keypad key 5, following the key 1 pattern with 5 as both the appended digit and the restart
    ''' value.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0
        If TextBox1.Focused = True Then : TextBox1.Text = TextBox1.Text & "5"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "5"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then : TextBox2.Text = TextBox2.Text & "5"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "5"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then : TextBox3.Text = TextBox3.Text & "5"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "5"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then : TextBox4b.Text = TextBox4b.Text & "5"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "5"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then : TextBox5.Text = TextBox5.Text & "5"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "5"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then : TextBox6.Text = TextBox6.Text & "5"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "5"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then : TextBox7b.Text = TextBox7b.Text & "5"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "5"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then : TextBox8.Text = TextBox8.Text & "5"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "5"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then : TextBox9.Text = TextBox9.Text & "5"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "5"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Keypad key 6. For example, 2000 followed by 6 gives 20006, so the box restarts as 6.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0
        If TextBox1.Focused = True Then : TextBox1.Text = TextBox1.Text & "6"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "6"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then : TextBox2.Text = TextBox2.Text & "6"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "6"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then : TextBox3.Text = TextBox3.Text & "6"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "6"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then : TextBox4b.Text = TextBox4b.Text & "6"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "6"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then : TextBox5.Text = TextBox5.Text & "6"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "6"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then : TextBox6.Text = TextBox6.Text & "6"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "6"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then : TextBox7b.Text = TextBox7b.Text & "6"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "6"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then : TextBox8.Text = TextBox8.Text & "6"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "6"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then : TextBox9.Text = TextBox9.Text & "6"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "6"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Keypad key 7, following the key 1 pattern with 7 as both the appended digit and the restart
    ''' value.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0
        If TextBox1.Focused = True Then : TextBox1.Text = TextBox1.Text & "7"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "7"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then : TextBox2.Text = TextBox2.Text & "7"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "7"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then : TextBox3.Text = TextBox3.Text & "7"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "7"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then : TextBox4b.Text = TextBox4b.Text & "7"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "7"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then : TextBox5.Text = TextBox5.Text & "7"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "7"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then : TextBox6.Text = TextBox6.Text & "7"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "7"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then : TextBox7b.Text = TextBox7b.Text & "7"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "7"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then : TextBox8.Text = TextBox8.Text & "7"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "7"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then : TextBox9.Text = TextBox9.Text & "7"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "7"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Keypad key 8. For example, 1200 followed by 8 gives 12008, so the box restarts as 8.
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0
        If TextBox1.Focused = True Then : TextBox1.Text = TextBox1.Text & "8"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "8"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then : TextBox2.Text = TextBox2.Text & "8"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "8"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then : TextBox3.Text = TextBox3.Text & "8"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "8"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then : TextBox4b.Text = TextBox4b.Text & "8"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "8"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then : TextBox5.Text = TextBox5.Text & "8"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "8"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then : TextBox6.Text = TextBox6.Text & "8"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "8"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then : TextBox7b.Text = TextBox7b.Text & "8"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "8"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then : TextBox8.Text = TextBox8.Text & "8"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "8"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then : TextBox9.Text = TextBox9.Text & "8"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "8"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Keypad key 9, following the key 1 pattern with 9 as both the appended digit and the restart
    ''' value.
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0
        If TextBox1.Focused = True Then : TextBox1.Text = TextBox1.Text & "9"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "9"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then : TextBox2.Text = TextBox2.Text & "9"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "9"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then : TextBox3.Text = TextBox3.Text & "9"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "9"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then : TextBox4b.Text = TextBox4b.Text & "9"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "9"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then : TextBox5.Text = TextBox5.Text & "9"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "9"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then : TextBox6.Text = TextBox6.Text & "9"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "9"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then : TextBox7b.Text = TextBox7b.Text & "9"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "9"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then : TextBox8.Text = TextBox8.Text & "9"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "9"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then : TextBox9.Text = TextBox9.Text & "9"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "9"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Keypad key 0. Starting from an empty box, it gives "0", which the mirror reads as 0. 1000
    ''' followed by 0 gives 10000, which stays. 10000 followed by 0 gives 100000, so the box
    ''' restarts as "0".
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If TextBox1.Focused = True Then : TextBox1.Text = TextBox1.Text & "0"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "0"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then : TextBox2.Text = TextBox2.Text & "0"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "0"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then : TextBox3.Text = TextBox3.Text & "0"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "0"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then : TextBox4b.Text = TextBox4b.Text & "0"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "0"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then : TextBox5.Text = TextBox5.Text & "0"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "0"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then : TextBox6.Text = TextBox6.Text & "0"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "0"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then : TextBox7b.Text = TextBox7b.Text & "0"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "0"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then : TextBox8.Text = TextBox8.Text & "0"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "0"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then : TextBox9.Text = TextBox9.Text & "0"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "0"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Clear key. The first press empties only the focused box and arms clrcounter. A second press
    ''' with no digit press or focus change in between empties all nine boxes.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click

        ' Runs only on the second press in a row. This block runs before the single-box checks
        ' below, so those checks still act afterwards on whichever box has focus.
        If clrcounter = 1 Then
            TextBox1.Text = "" : textbox1Value = 0
            TextBox2.Text = "" : textbox2Value = 0
            TextBox3.Text = "" : textbox3Value = 0
            TextBox4b.Text = "" : textbox4bValue = 0
            TextBox5.Text = "" : textbox5Value = 0
            TextBox6.Text = "" : textbox6Value = 0
            TextBox7b.Text = "" : textbox7bValue = 0
            TextBox8.Text = "" : textbox8Value = 0
            TextBox9.Text = "" : textbox9Value = 0
            clrcounter = 0
            ' If TextBox1 has taken focus by the time the checks below run, the TextBox1 branch
            ' empties it again and sets clrcounter back to 1. A further press would then repeat
            ' the clear-all.
            TextBox1.Focus()
        End If

        ' Empties only the focused box and records that the next clear press should clear every
        ' box.
        If TextBox1.Focused = True Then : TextBox1.Text = "" : textbox1Value = 0 : clrcounter = 1
        End If
        If TextBox2.Focused = True Then : TextBox2.Text = "" : textbox2Value = 0 : clrcounter = 1
        End If
        If TextBox3.Focused = True Then : TextBox3.Text = "" : textbox3Value = 0 : clrcounter = 1
        End If
        If TextBox4b.Focused = True Then : TextBox4b.Text = "" : textbox4bValue = 0 : clrcounter = 1
        End If
        If TextBox5.Focused = True Then : TextBox5.Text = "" : textbox5Value = 0 : clrcounter = 1
        End If
        If TextBox6.Focused = True Then : TextBox6.Text = "" : textbox6Value = 0 : clrcounter = 1
        End If
        If TextBox7b.Focused = True Then : TextBox7b.Text = "" : textbox7bValue = 0 : clrcounter = 1
        End If
        If TextBox8.Focused = True Then : TextBox8.Text = "" : textbox8Value = 0 : clrcounter = 1
        End If
        If TextBox9.Focused = True Then : TextBox9.Text = "" : textbox9Value = 0 : clrcounter = 1
        End If
    End Sub

    ''' <summary>
    ''' Moving focus to any box cancels a pending clear-all, so two clear presses on different boxes
    ''' each clear just one box. The same holds for the handlers below.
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
    ''' Next key. Moves focus one box forward in the order 1, 2, 3, 4b, 5, 6, 7b, 8, 9, and wraps
    ''' from 9 back to 1.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' Once one box has handed on focus, the following checks would see the newly focused box
        ' and move again. checkfocus stops that: from TextBox1, focus goes to TextBox2 only and
        ' does not cascade on to TextBox3.
        Dim checkfocus As Integer = 0
        If TextBox1.Focused And checkfocus = 0 Then
            TextBox2.Focus() : checkfocus = 1
        End If
        If TextBox2.Focused And checkfocus = 0 Then
            TextBox3.Focus() : checkfocus = 1
        End If
        If TextBox3.Focused And checkfocus = 0 Then
            TextBox4b.Focus() : checkfocus = 1
        End If
        If TextBox4b.Focused And checkfocus = 0 Then
            TextBox5.Focus() : checkfocus = 1
        End If
        If TextBox5.Focused And checkfocus = 0 Then
            TextBox6.Focus() : checkfocus = 1
        End If
        If TextBox6.Focused = True And checkfocus = 0 Then
            TextBox7b.Focus() : checkfocus = 1
        End If
        If TextBox7b.Focused = True And checkfocus = 0 Then
            TextBox8.Focus() : checkfocus = 1
        End If
        If TextBox8.Focused And checkfocus = 0 Then
            TextBox9.Focus() : checkfocus = 1
        End If
        If TextBox9.Focused And checkfocus = 0 Then
            ' The last box wraps to the first, so pressing the key nine times returns focus to
            ' where it started.
            TextBox1.Focus() : checkfocus = 1
        End If
    End Sub

    ''' <summary>
    ''' Save key. Writes the three lines as three rows of workout_ppc, then asks whether more sets
    ''' follow and either clears the form for another round or hides it.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click

        ' Sets the flag at once; every path out of this block sets it back to 0, either in the
        ' Catch or at the end.
        If savecounter = 0 Then
            savecounter = 1
            ' A blank box is stored as 0. Assigning the integer 0 puts "0" into the text, so CInt
            ' below always has a number to read.
            If TextBox1.Text = "" Then TextBox1.Text = 0
            If TextBox2.Text = "" Then TextBox2.Text = 0
            If TextBox3.Text = "" Then TextBox3.Text = 0
            If TextBox4b.Text = "" Then TextBox4b.Text = 0
            If TextBox5.Text = "" Then TextBox5.Text = 0
            If TextBox6.Text = "" Then TextBox6.Text = 0
            If TextBox7b.Text = "" Then TextBox7b.Text = 0
            If TextBox8.Text = "" Then TextBox8.Text = 0
            If TextBox9.Text = "" Then TextBox9.Text = 0

            ' Values are read again from the text rather than taken from the mirrors. autofill
            ' fills only the text, so autofilled values are saved too.
            textbox1Value = CInt(TextBox1.Text)
            textbox2Value = CInt(TextBox2.Text)
            textbox3Value = CInt(TextBox3.Text)
            textbox4bValue = CInt(TextBox4b.Text)
            textbox5Value = CInt(TextBox5.Text)
            textbox6Value = CInt(TextBox6.Text)
            textbox7bValue = CInt(TextBox7b.Text)
            textbox8Value = CInt(TextBox8.Text)
            textbox9Value = CInt(TextBox9.Text)

            ' The first box of each line is the set number, the second the weight and the third
            ' the reps, so each triple below becomes one row.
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

            ' Date.Today has no time part, so every set saved on one day carries the same date
            ' value. The autofill query sorts on this, then on exercise_id for the last save.
            workout_date = Date.Today

            ' thisexercise is stored in the exercise column and is the same text autofill searches
            ' for. If the two strings differ, autofill finds none of these rows.
            user_name = "xxx"
            thisexercise = "Smith Shrugs"
            Dim conn1 As SqlCeConnection = Nothing

            Try
                ' Same database file as autofill opens; the connection is opened just before the
                ' first insert.
                conn1 = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")

                ' One command per line, all on the same connection.
                Dim dbcmd1 As SqlCeCommand = conn1.CreateCommand()
                Dim dbcmd2 As SqlCeCommand = conn1.CreateCommand()
                Dim dbcmd3 As SqlCeCommand = conn1.CreateCommand()

                ' The ? markers are filled in the order the parameters are added, so the Add order
                ' must match the column list. The names serve only for the Value lookups below.
                dbcmd1.CommandText = ("Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)")
                dbcmd1.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                dbcmd1.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                dbcmd1.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                dbcmd1.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                dbcmd1.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                dbcmd1.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                dbcmd1.Parameters("user_name").Value = user_name
                dbcmd1.Parameters("date").Value = workout_date
                dbcmd1.Parameters("exercise").Value = thisexercise
                dbcmd1.Parameters("set_number").Value = exSet1
                dbcmd1.Parameters("weight").Value = exWeight1
                dbcmd1.Parameters("reps").Value = exReps1

                ' All three inserts run on this one open connection, which is closed in Finally.
                conn1.Open()
                dbcmd1.ExecuteNonQuery()

                ' Second row, built the same way from the second line's values.
                dbcmd2.CommandText = ("Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)")
                dbcmd2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                dbcmd2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                dbcmd2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                dbcmd2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                dbcmd2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                dbcmd2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                dbcmd2.Parameters("user_name").Value = user_name
                dbcmd2.Parameters("date").Value = workout_date
                dbcmd2.Parameters("exercise").Value = thisexercise
                dbcmd2.Parameters("set_number").Value = exSet2
                dbcmd2.Parameters("weight").Value = exWeight2
                dbcmd2.Parameters("reps").Value = exReps2

                dbcmd2.ExecuteNonQuery()

                ' Third row, built the same way from the third line's values.
                dbcmd3.CommandText = ("Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)")
                dbcmd3.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                dbcmd3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                dbcmd3.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                dbcmd3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                dbcmd3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                dbcmd3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                dbcmd3.Parameters("user_name").Value = user_name
                dbcmd3.Parameters("date").Value = workout_date
                dbcmd3.Parameters("exercise").Value = thisexercise
                dbcmd3.Parameters("set_number").Value = exSet3
                dbcmd3.Parameters("weight").Value = exWeight3
                dbcmd3.Parameters("reps").Value = exReps3

                dbcmd3.ExecuteNonQuery()
            Catch myexcp As SqlCeException
                ' Only SqlCeException is caught. No transaction wraps the inserts, so rows written
                ' before the failing one remain stored. Resetting savecounter lets the save key
                ' work again, and Exit Sub skips the success prompt while Finally still runs.
                MsgBox("Your " & thisexercise & " sets could not be saved. " & myexcp.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                savecounter = 0
                Exit Sub
            Finally
                ' Runs on success and failure alike, so the connection is not left open after a
                ' save attempt.
                If conn1.State = ConnectionState.Open Then conn1.Close()
            End Try

            ' A caught SqlCeException ends the handler, so execution reaches this message only
            ' when all three rows were stored.
            Dim myanswer As MsgBoxResult
            myanswer = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")

            ' Yes clears the boxes for the next sets of the same exercise. Setting Unchecked
            ' raises CheckStateChanged only if the box was checked; in that case checkboxcounter
            ' is 1, so the handler clears again and resets it to 0, and the next check autofills
            ' again.
            If myanswer = MsgBoxResult.Yes Then
                TextBox1.Text = "" : textbox1Value = 0
                TextBox2.Text = "" : textbox2Value = 0
                TextBox3.Text = "" : textbox3Value = 0
                TextBox4b.Text = "" : textbox4bValue = 0
                TextBox5.Text = "" : textbox5Value = 0
                TextBox6.Text = "" : textbox6Value = 0
                TextBox7b.Text = "" : textbox7bValue = 0
                TextBox8.Text = "" : textbox8Value = 0
                TextBox9.Text = "" : textbox9Value = 0
                CheckBox1.CheckState = CheckState.Unchecked
                TextBox1.Focus()
            End If
            ' No clears the boxes and check box the same way, then hides the form. Hiding keeps
            ' this instance and its fields.
            If myanswer = MsgBoxResult.No Then
                TextBox1.Text = "" : textbox1Value = 0
                TextBox2.Text = "" : textbox2Value = 0
                TextBox3.Text = "" : textbox3Value = 0
                TextBox4b.Text = "" : textbox4bValue = 0
                TextBox5.Text = "" : textbox5Value = 0
                TextBox6.Text = "" : textbox6Value = 0
                TextBox7b.Text = "" : textbox7bValue = 0
                TextBox8.Text = "" : textbox8Value = 0
                TextBox9.Text = "" : textbox9Value = 0
                CheckBox1.CheckState = CheckState.Unchecked
                Me.Hide()
            End If
            ' Releases the save guard after either answer.
            savecounter = 0
        End If
    End Sub

    ''' <summary>
    ''' Decides by checkboxcounter rather than CheckState. From the start, checking runs autofill
    ''' and sets the counter to 1, and unchecking clears the boxes and sets it to 0. A state change
    ''' made in code, as in the save handler, counts as a change too.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        If checkboxcounter = 0 Then
            autofill()
            checkboxcounter = checkboxcounter + 1
        Else
            TextBox1.Text = "" : textbox1Value = 0
            TextBox2.Text = "" : textbox2Value = 0
            TextBox3.Text = "" : textbox3Value = 0
            TextBox4b.Text = "" : textbox4bValue = 0
            TextBox5.Text = "" : textbox5Value = 0
            TextBox6.Text = "" : textbox6Value = 0
            TextBox7b.Text = "" : textbox7bValue = 0
            TextBox8.Text = "" : textbox8Value = 0
            TextBox9.Text = "" : textbox9Value = 0
            ' Returns focus to the first box so the keypad is ready after the clear.
            TextBox1.Focus()
            checkboxcounter = 0
        End If
    End Sub

    ''' <summary>
    ''' Fills the nine boxes from the three rows of the last save for this exercise. Zero
    ''' values are shown as blank.
    ''' </summary>
    Public Sub autofill()
        ' Equals the number of rows read plus one, so 1 after the loop means no row was read.
        Dim mycounter As Integer = 1
        Dim lastdate As Date

        ' Set here as well because autofill is Public and may run before any save has set this
        ' field.
        thisexercise = "Smith Shrugs"

        ' Boxes and triples are reset first, so a search that finds fewer than three rows leaves
        ' the remaining boxes blank.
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

        ' Opened outside any Try; both this connection and the reader are closed after the loop.
        Dim conn1 As New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        conn1.Open()

        ' Rows come newest date first and newest exercise_id first within a date, and only the
        ' latest day's rows are used. Each save writes three rows, so the first three are the last
        ' save, its third line first. Rows saved from blank lines hold 0 in set, weight and reps
        ' and show blank.
        Dim mySqlStr As String = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "

        ' The exercise name is passed as a parameter, not joined into the SQL text.
        mySqlStr = mySqlStr & "(exercise = ?"

        mySqlStr = mySqlStr & ")  ORDER BY date DESC,exercise_id DESC"

        Dim conn1cmd As New SqlCeCommand(mySqlStr, conn1)
        conn1cmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        conn1cmd.Parameters("exercise").Value = thisexercise


        Dim reader1 As SqlCeDataReader
        ' Rows are read forward only, one at a time, in the ORDER BY sequence.
        reader1 = conn1cmd.ExecuteReader()


        ' SET1 to REPS3 are set back to 0 above, and only rows actually read overwrite them.
        While reader1.Read
            If mycounter = 1 Then
                ' The first row fixes the day; the ElseIf stops at the first row from any other
                ' date.
                lastdate = CDate(reader1("date"))
            ElseIf CDate(reader1("date")) <> lastdate Then
                ' Leaves the loop without reading further, so rows from earlier days never change
                ' the triples.
                Exit While
            End If

            ' Only the first three rows are kept, the third line first; later rows are read and
            ' skipped.
            If mycounter = 3 Then
                ' Row order maps back to line order. Saving lines (3,100,10), (2,110,8), (1,120,6)
                ' returns (1,120,6) first, filling boxes 7b to 9, then (2,110,8) for boxes 4b to
                ' 6, then (3,100,10) for boxes 1 to 3.
                SET1 = CInt(reader1("set_number"))
                WEIGHT1 = CInt(reader1("weight"))
                REPS1 = CInt(reader1("reps"))
            ElseIf mycounter = 2 Then
                SET2 = CInt(reader1("set_number"))
                WEIGHT2 = CInt(reader1("weight"))
                REPS2 = CInt(reader1("reps"))
            ElseIf mycounter = 1 Then
                SET3 = CInt(reader1("set_number"))
                WEIGHT3 = CInt(reader1("weight"))
                REPS3 = CInt(reader1("reps"))
            End If
            ' Keeps counting past three, so rows from an earlier save on the same day are read and
            ' skipped until the date changes or the rows run out.
            mycounter = mycounter + 1

        End While

        ' The reader is closed before its connection.
        reader1.Close()
        conn1.Close()

        ' This is true when no row has been read. The boxes are still filled below either way.
        If mycounter = 1 Then
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
        End If

        ' CStr gives "0" for 0, and the comparison turns the text back into a number. A stored 0
        ' and a triple never read both end as a blank box. This sets only the text, not
        ' textbox1Value; the save handler reads the text directly.
        TextBox1.Text = CStr(SET1) : If TextBox1.Text = 0 Then TextBox1.Text = ""
        TextBox2.Text = CStr(WEIGHT1) : If TextBox2.Text = 0 Then TextBox2.Text = ""
        TextBox3.Text = CStr(REPS1) : If TextBox3.Text = 0 Then TextBox3.Text = ""
        TextBox4b.Text = CStr(SET2) : If TextBox4b.Text = 0 Then TextBox4b.Text = ""
        TextBox5.Text = CStr(WEIGHT2) : If TextBox5.Text = 0 Then TextBox5.Text = ""
        TextBox6.Text = CStr(REPS2) : If TextBox6.Text = 0 Then TextBox6.Text = ""
        TextBox7b.Text = CStr(SET3) : If TextBox7b.Text = 0 Then TextBox7b.Text = ""
        TextBox8.Text = CStr(WEIGHT3) : If TextBox8.Text = 0 Then TextBox8.Text = ""
        ' With no rows found, all nine triples are still 0, so every box ends blank after the
        ' message.
        TextBox9.Text = CStr(REPS3) : If TextBox9.Text = 0 Then TextBox9.Text = ""

    End Sub

End Class
