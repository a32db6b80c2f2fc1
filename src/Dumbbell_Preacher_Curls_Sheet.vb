Imports System.Data.SqlServerCe
Public Class Dumbbell_Preacher_Curls_Sheet

    ''' <summary>
    ''' Builds the form; the counter fields below start at their declared values, so clrcounter,
    ''' savecounter and checkboxcounter are all 0 for each new instance.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Integer copies of the nine boxes, kept in step by every digit, clear and save handler. Boxes
    ''' 1 to 3 are set number, weight and reps of the first row, 4b to 6 of the second, 7b to 9 of
    ''' the third.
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
    ''' 0 means the next clear press empties only the focused box; 1 means the last key was a clear
    ''' with no digit or focus change since, so the next clear press empties all nine. Digit keys
    ''' and every GotFocus handler put it back to 0.
    ''' </summary>
    Dim clrcounter As Integer = 0 'set clear box counter to initial value of '0'
    ''' <summary>
    ''' Guard for the save key; it is 1 only while PictureBox13_Clicked is inside its save.
    ''' </summary>
    Dim savecounter As Integer = 0
    'Declaring variables for passing values to sql database table
    Private user_name As String
    ''' <summary>
    ''' Set from Today() on each save, so its time part is midnight and all rows saved on one day
    ''' carry equal values; autofill relies on that equality to group a day's rows.
    ''' </summary>
    Private workout_date As Date
    Private thisexercise As String
    ''' <summary>
    ''' exSet1 to exReps3 are the values handed to the three insert commands, one group of set,
    ''' weight and reps per row; each save overwrites them.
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
    ''' Decides which half of the checkbox toggle runs next: 0 means the next state change
    ''' autofills, anything else means it clears the boxes and returns to 0. It counts state changes
    ''' and does not read CheckBox1.CheckState.
    ''' </summary>
    Private checkboxcounter As Integer = 0
    'Declaring private variables to be used in the autofill routine - these will hold the last set, weight and reps values
    'used for this exercise
    Private SET1 As Integer
    ''' <summary>
    ''' These fields hold the last-session rows read by autofill. Rows 1 to 3 of the query result go
    ''' into the 3, 2 and 1 fields, and they keep their values between calls.
    ''' </summary>
    Private WEIGHT1 As Integer
    Private REPS1 As Integer
    Private SET2 As Integer
    Private WEIGHT2 As Integer
    Private REPS2 As Integer
    Private SET3 As Integer
    Private WEIGHT3 As Integer
    ''' <summary>
    ''' autofill shows a 0 in any of these as an empty box, so a stored zero and a row that was
    ''' never read look the same on screen.
    ''' </summary>
    Private REPS3 As Integer

#Region " Initialize Components "
    ''' <summary>
    ''' Entry point when this form is the startup object. Application.Run shows the form and runs
    ''' the message loop until the form closes; Me.Hide in the save handler hides it without ending
    ''' that loop.
    ''' </summary>
    Public Shared Sub Main()

        Application.Run(New Dumbbell_Preacher_Curls_Sheet)
    End Sub

#End Region

#Region "  Menu Click Events "
    ''' <summary>
    ''' Opens a fresh WorkoutWizard through the shared slot formTracker.frmWorkoutWizard, replacing
    ''' whatever instance the slot held, so the slot always refers to the one just shown. This sheet
    ''' is left as it is.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else
            ' The old window is closed before its reference is overwritten, so it does not stay on
            ' screen after the slot stops pointing at it.
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If
        formTracker.frmWorkoutWizard.Show()

    End Sub
#End Region

    ''' <summary>
    ''' Puts the cursor in the first row's set-number box so the keypad has a target at once; every
    ''' key handler acts only on whichever box is focused.
    ''' </summary>
    Private Sub Dumbbell_Preacher_Curls_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Focus()

    End Sub

    ''' <summary>
    ''' Keypad key for digit 1. It appends the digit to the focused box, caps the value, then
    ''' refreshes that box's integer copy. Only one box can be focused, so at most one block below
    ''' runs; with none focused, the click only resets clrcounter. The handler depends on focus
    ''' staying in the text box while the picture box is clicked.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Any digit cancels a pending clear-all, so the next clear press again empties only the
        ' focused box.
        clrcounter = 0
        If TextBox1.Focused = True Then
            ' Concatenation on an empty box gives just the digit: "" becomes "1".
            TextBox1.Text = TextBox1.Text & "1"
            ' Caps the entry at 10000: when the new text would exceed it, the box restarts with
            ' the digit just pressed. For example, "1500" plus 1 is "15001", over the cap, so the
            ' box becomes "1"; "1000" plus 1 is "10001" and also restarts.
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = ("1")
            End If
            ' CInt runs after the cap, so the copy is at most 10000 and matches the number on
            ' screen.
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "1"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = ("1")
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "1"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = ("1")
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If


        ' TextBox4b to TextBox6 are the second row's set, weight and reps; at save time they
        ' become exSet2, exWeight2 and exReps2.
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "1"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = ("1")
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "1"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = ("1")
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "1"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = ("1")
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "1"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = ("1")
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "1"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = ("1")
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        ' TextBox9, the third row's reps, is last in the next key's order; from here that key
        ' wraps back to TextBox1.
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "1"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = ("1")
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub
    ''' <summary>
    ''' Digit 2 key; it takes the same append, cap and copy steps as the digit 1 key, with 2 as both
    ''' the appended and the restart digit.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "2"
            ' For example, "5000" plus 2 is "50002", above 10000, so the box shows "2" and
            ' textbox1Value becomes 2.
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = ("2")
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "2"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = ("2")
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "2"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = ("2")
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If


        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "2"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = ("2")
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "2"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = ("2")
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "2"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = ("2")
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "2"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = ("2")
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "2"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = ("2")
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "2"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = ("2")
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub
    ''' <summary>
    ''' Digit 3 key, built like the other digit keys with only the literal changed. A change to the
    ''' cap or to the list of boxes has to be made in all ten digit handlers.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "3"
            ' "999" plus 3 is "9993", under 10000, so it is kept as typed.
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = ("3")
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "3"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = ("3")
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "3"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = ("3")
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If


        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "3"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = ("3")
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "3"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = ("3")
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "3"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = ("3")
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "3"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = ("3")
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "3"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = ("3")
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "3"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = ("3")
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub
    ''' <summary>
    ''' Digit 4 key, with the same steps; it writes to the focused box only and leaves focus where
    ''' it is.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "4"
            ' The test uses the numeric value, not the length, so leading zeros do not trigger it:
            ' "000" plus 4 is "0004", worth 4, and it stays on screen with its zeros while
            ' textbox1Value is 4.
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = ("4")
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "4"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = ("4")
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "4"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = ("4")
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If


        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "4"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = ("4")
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "4"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = ("4")
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "4"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = ("4")
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "4"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = ("4")
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "4"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = ("4")
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "4"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = ("4")
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub
    ''' <summary>
    ''' Digit 5 key. Like every digit key it never moves focus, so reaching the next box takes the
    ''' next key or a tap on that box.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "5"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = ("5")
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "5"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = ("5")
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "5"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = ("5")
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If


        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "5"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = ("5")
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "5"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = ("5")
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "5"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = ("5")
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "5"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = ("5")
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "5"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = ("5")
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "5"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = ("5")
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub
    ''' <summary>
    ''' Digit 6 key. The save handler re-reads every box with CInt, so the copy kept here serves
    ''' while typing and is replaced at save time.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "6"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = ("6")
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "6"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = ("6")
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "6"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = ("6")
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If


        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "6"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = ("6")
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "6"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = ("6")
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "6"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = ("6")
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "6"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = ("6")
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "6"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = ("6")
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "6"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = ("6")
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub
    ''' <summary>
    ''' Digit 6 key's twin for 7. Restarting at the digit instead of refusing the key means no press
    ''' is rejected: "2000" plus 7 is "20007", so the box shows "7".
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "7"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = ("7")
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "7"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = ("7")
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "7"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = ("7")
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If


        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "7"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = ("7")
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "7"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = ("7")
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "7"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = ("7")
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "7"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = ("7")
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "7"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = ("7")
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "7"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = ("7")
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub
    ''' <summary>
    ''' Digit 8 key. It shares clrcounter with the clear key, which is why it zeroes that counter
    ''' before touching any box.
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "8"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = ("8")
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "8"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = ("8")
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "8"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = ("8")
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If


        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "8"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = ("8")
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "8"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = ("8")
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "8"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = ("8")
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "8"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = ("8")
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "8"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = ("8")
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "8"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = ("8")
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub
    ''' <summary>
    ''' Digit 9 key. The largest entry that survives is 10000 itself; "9999" plus 9 is "99999", over
    ''' the cap, and restarts at "9".
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "9"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = ("9")
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "9"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = ("9")
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "9"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = ("9")
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If


        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "9"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = ("9")
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "9"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = ("9")
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "9"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = ("9")
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "9"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = ("9")
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "9"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = ("9")
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "9"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = ("9")
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub
    ''' <summary>
    ''' Zero key. On an empty box it leaves "0", and a second press gives "00", worth 0. "1000" plus
    ''' 0 is exactly 10000, which is not above the cap, so it is kept.
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "0"
            ' When the cap is hit here the box restarts at "0": "2000" plus 0 is "20000", which
            ' becomes "0" with a copy of 0.
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = ("0")
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "0"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = ("0")
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "0"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = ("0")
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If


        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "0"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = ("0")
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "0"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = ("0")
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "0"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = ("0")
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "0"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = ("0")
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "0"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = ("0")
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "0"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = ("0")
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Clear key, in two steps driven by clrcounter. The first press empties only the focused box,
    ''' zeroes its copy and sets clrcounter to 1. A second press with no digit and no focus change
    ''' in between finds 1 and empties all nine. With no box focused, a first press does nothing and
    ''' leaves clrcounter as it was.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        ' clrcounter can only be 1 here if the previous key was this one and focus has not moved
        ' since, because digit keys and GotFocus handlers reset it.
        If clrcounter = 1 Then
            TextBox1.Text = ""
            textbox1Value = CInt(0)
            TextBox2.Text = ""
            textbox2Value = CInt(0)
            TextBox3.Text = ""
            textbox3Value = CInt(0)
            TextBox4b.Text = ""
            textbox4bValue = CInt(0)
            TextBox5.Text = ""
            textbox5Value = CInt(0)
            TextBox6.Text = ""
            textbox6Value = CInt(0)
            TextBox7b.Text = ""
            textbox7bValue = CInt(0)
            TextBox8.Text = ""
            textbox8Value = CInt(0)
            TextBox9.Text = ""
            textbox9Value = CInt(0)
            ' Reset here as well as in GotFocus, because GotFocus fires only when focus actually
            ' moves, and TextBox1 may already have it.
            clrcounter = 0
            'make sure that focus returns to set 1 reps value
            TextBox1.Focus()
        End If

        ' These single-box checks run after the clear-all block in the same click. When focus has
        ' landed on TextBox1, its check empties it again and leaves clrcounter at 1.
        If TextBox1.Focused = True Then
            TextBox1.Text = ""
            textbox1Value = CInt(0)
            clrcounter = 1
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = ""
            textbox2Value = CInt(0)
            clrcounter = 1
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = ""
            textbox3Value = CInt(0)
            clrcounter = 1
        End If


        If TextBox4b.Focused = True Then
            TextBox4b.Text = ""
            textbox4bValue = CInt(0)
            clrcounter = 1
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = ""
            textbox5Value = CInt(0)
            clrcounter = 1
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = ""
            textbox6Value = CInt(0)
            clrcounter = 1
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = ""
            textbox7bValue = CInt(0)
            clrcounter = 1
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = ""
            textbox8Value = CInt(0)
            clrcounter = 1
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = ""
            textbox9Value = CInt(0)
            clrcounter = 1
        End If
    End Sub
    ''' <summary>
    ''' Each box's GotFocus handler resets clrcounter, so moving to another box, by tap or by the
    ''' next key, cancels a pending clear-all.
    ''' </summary>
    Private Sub TextBox1_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        clrcounter = 0 'Set clearcounter to 0
    End Sub
    Private Sub TextBox2_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus
        clrcounter = 0 'Set clearcounter to 0
    End Sub
    ''' <summary>
    ''' Same reset for the third box; the Handles clause, not the method name, ties it to TextBox3.
    ''' </summary>
    Private Sub TextBox3_focued(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.GotFocus
        clrcounter = 0 'Set clearcounter to 0
    End Sub

    Private Sub TextBox4b_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4b.GotFocus
        clrcounter = 0 'Set clearcounter to 0
    End Sub
    Private Sub TextBox5_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.GotFocus
        clrcounter = 0 'Set clearcounter to 0
    End Sub
    Private Sub TextBox6_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox6.GotFocus
        clrcounter = 0 'Set clearcounter to 0
    End Sub
    Private Sub TextBox7b_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox7b.GotFocus
        clrcounter = 0 'Set clearcounter to 0
    End Sub

    Private Sub TextBox8_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox8.GotFocus
        clrcounter = 0 'Set clearcounter to 0
    End Sub

    Private Sub TextBox9_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox9.GotFocus
        clrcounter = 0 'Set clearcounter to 0
    End Sub
    ''' <summary>
    ''' Next key: moves focus one box forward in the order 1, 2, 3, 4b, 5, 6, 7b, 8, 9 and wraps
    ''' from 9 to 1. Focus() takes effect at once, so the box just focused would pass the next If.
    ''' focusMoved stops that chain: without it, a press in TextBox1 would run through every later
    ''' check and end back on TextBox1.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        Dim focusMoved As Integer = 0
        'Move focus to next textbox after the one we are in
        If TextBox1.Focused = True And focusMoved = 0 Then
            TextBox2.Focus()
            focusMoved = 1
        End If
        If TextBox2.Focused = True And focusMoved = 0 Then
            TextBox3.Focus()
            focusMoved = 1
        End If
        If TextBox3.Focused = True And focusMoved = 0 Then
            TextBox4b.Focus()
            focusMoved = 1
        End If

        If TextBox4b.Focused = True And focusMoved = 0 Then
            TextBox5.Focus()
            focusMoved = 1
        End If
        If TextBox5.Focused = True And focusMoved = 0 Then
            TextBox6.Focus()
            focusMoved = 1
        End If
        If TextBox6.Focused = True And focusMoved = 0 Then
            TextBox7b.Focus()
            focusMoved = 1
        End If
        If TextBox7b.Focused = True And focusMoved = 0 Then
            TextBox8.Focus()
            focusMoved = 1
        End If
        If TextBox8.Focused = True And focusMoved = 0 Then
            TextBox9.Focus()
            focusMoved = 1
        End If
        ' Wrap-around case. With no box focused, none of the checks match and focus stays where it
        ' is.
        If TextBox9.Focused = True And focusMoved = 0 Then
            TextBox1.Focus()
            focusMoved = 1
        End If

    End Sub
    ''' <summary>
    ''' Save key. It fills blank boxes with 0, reads all nine as integers, and inserts three rows
    ''' into workout_ppc, one per line of boxes, over one connection. It then asks whether more sets
    ''' follow; either answer empties the boxes and unchecks CheckBox1, and No also hides the form.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        ' savecounter is 1 for the whole save and is set back to 0 at its end or when it fails.
        ' A click seen while it is 1 falls through the Select Case and does nothing.
        Select Case savecounter
            Case Is = 0
                savecounter = 1
                ' A blank box gets "0", because the Integer converts to text. That way the CInt
                ' calls below do not fail on an empty string, and a partly filled sheet still
                ' saves with 0 in the unfilled fields.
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
                'To insure leading zeroes are trimmed from the textboxedits, equate all textboxes to its' own value
                ' and place form edits into the variables before re-reading back to the textboxes for display
                textbox1Value = CInt(TextBox1.Text)
                textbox2Value = CInt(TextBox2.Text)
                textbox3Value = CInt(TextBox3.Text)
                textbox4bValue = CInt(TextBox4b.Text)
                textbox5Value = CInt(TextBox5.Text)
                textbox6Value = CInt(TextBox6.Text)
                textbox7bValue = CInt(TextBox7b.Text)
                textbox8Value = CInt(TextBox8.Text)
                textbox9Value = CInt(TextBox9.Text)
                ' Row 1 feeds the first insert, row 2 the second and row 3 the third; that insert
                ' order matters to autofill, which reads a day's rows newest first.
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


                ' Today() has no time part, so two saves on the same day store equal dates and
                ' autofill treats them as one day.
                workout_date = Today()


                Dim workout_date_wf As Date = workout_date
                ' The same user_name value goes into every row, and autofill's query does not
                ' filter on it.
                user_name = "xxx"
                ' This text links saved rows to this sheet; autofill queries with the same
                ' literal, so the two must match exactly.
                thisexercise = "Dumbbell Preacher Curls"
                ' =============== WRITE EXERCISE RECORDS TO SQL SERVER============
                Dim mySqlConnection As SqlCeConnection = Nothing
                Try
                    ' Each save opens its own connection to the database file; the Finally below
                    ' closes it whether the inserts succeed or throw.
                    mySqlConnection = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")

                    ' Three separate commands share the connection, each with its own parameter
                    ' collection, so values set for one row do not carry into another.
                    Dim mySqlCommand1 As SqlCeCommand = mySqlConnection.CreateCommand()
                    Dim mySqlCommand2 As SqlCeCommand = mySqlConnection.CreateCommand()
                    Dim mySqlCommand3 As SqlCeCommand = mySqlConnection.CreateCommand()
                    ' The ? markers are bound by their order, so the parameters must be added in
                    ' the same order as the column list; the names only serve the lookups that set
                    ' their values.
                    mySqlCommand1.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                    mySqlCommand1.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                    mySqlCommand1.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                    ' NChar sizes bound the user name at 30 and the exercise at 35 characters;
                    ' "Dumbbell Preacher Curls" is 23.
                    mySqlCommand1.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                    mySqlCommand1.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                    mySqlCommand1.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                    mySqlCommand1.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                    mySqlCommand1.Parameters("user_name").Value = user_name
                    mySqlCommand1.Parameters("date").Value = workout_date
                    mySqlCommand1.Parameters("exercise").Value = thisexercise
                    mySqlCommand1.Parameters("set_number").Value = exSet1
                    mySqlCommand1.Parameters("weight").Value = exWeight1
                    mySqlCommand1.Parameters("reps").Value = exReps1
                    ' The connection opens only after the first command is fully set up, and it
                    ' stays open for all three ExecuteNonQuery calls.
                    mySqlConnection.Open()
                    ' Each ExecuteNonQuery commits on its own, with no transaction around the
                    ' three. If the second or third fails, the rows already inserted stay in the
                    ' table, and the catch still reports that the sets could not be saved.
                    mySqlCommand1.ExecuteNonQuery()

                    mySqlCommand2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                    mySqlCommand2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                    mySqlCommand2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                    mySqlCommand2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                    mySqlCommand2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                    mySqlCommand2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                    mySqlCommand2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                    mySqlCommand2.Parameters("user_name").Value = user_name
                    mySqlCommand2.Parameters("date").Value = workout_date
                    mySqlCommand2.Parameters("exercise").Value = thisexercise
                    mySqlCommand2.Parameters("set_number").Value = exSet2
                    mySqlCommand2.Parameters("weight").Value = exWeight2
                    mySqlCommand2.Parameters("reps").Value = exReps2
                    ' set_number is taken from the box, not from the row's position, so whatever
                    ' the user typed there is stored as is.
                    mySqlCommand2.ExecuteNonQuery()

                    mySqlCommand3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                    mySqlCommand3.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                    mySqlCommand3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                    mySqlCommand3.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                    mySqlCommand3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                    mySqlCommand3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                    mySqlCommand3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                    mySqlCommand3.Parameters("user_name").Value = user_name
                    mySqlCommand3.Parameters("date").Value = workout_date
                    mySqlCommand3.Parameters("exercise").Value = thisexercise
                    mySqlCommand3.Parameters("set_number").Value = exSet3
                    mySqlCommand3.Parameters("weight").Value = exWeight3
                    mySqlCommand3.Parameters("reps").Value = exReps3
                    mySqlCommand3.ExecuteNonQuery()
                Catch ex As SqlCeException
                    ' Only SqlCeException is handled here. savecounter returns to 0 so the key
                    ' works again, and Exit Sub skips the prompt and the clearing, so the values
                    ' stay in the boxes for another try, with former blanks now showing 0. The
                    ' Finally runs before the handler exits.
                    MsgBox("Your " & thisexercise & " sets could not be saved. " & ex.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                    savecounter = 0
                    Exit Sub
                Finally
                    ' Closes only when open, since an exception thrown by Open leaves the
                    ' connection closed.
                    If mySqlConnection.State = ConnectionState.Open Then mySqlConnection.Close()
                End Try

                Dim msg As String
                Dim response As Microsoft.VisualBasic.MsgBoxResult
                msg = "Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?"
                ' YesNo returns only Yes or No, so exactly one of the two blocks below runs.
                response = MsgBox(msg, MsgBoxStyle.YesNo, "Workout Wizard")
                ' Yes: empties the boxes and copies for the next three sets and returns focus to
                ' the first box; the form stays shown.
                If response = MsgBoxResult.Yes Then
                    TextBox1.Text = ""
                    textbox1Value = CInt(0)
                    TextBox2.Text = ""
                    textbox2Value = CInt(0)
                    TextBox3.Text = ""
                    textbox3Value = CInt(0)
                    TextBox4b.Text = ""
                    textbox4bValue = CInt(0)
                    TextBox5.Text = ""
                    textbox5Value = CInt(0)
                    TextBox6.Text = ""
                    textbox6Value = CInt(0)
                    TextBox7b.Text = ""
                    textbox7bValue = CInt(0)
                    TextBox8.Text = ""
                    textbox8Value = CInt(0)
                    TextBox9.Text = ""
                    textbox9Value = CInt(0)
                    ' Unchecking raises CheckStateChanged when the box was checked. With
                    ' checkboxcounter at 1, that handler clears the boxes again and sets the
                    ' counter back to 0, so counter and box agree for the next sheet. When the box
                    ' was already unchecked, no event fires and the counter is already 0.
                    CheckBox1.CheckState = System.Windows.Forms.CheckState.Unchecked

                    TextBox1.Focus()
                End If

                If response = MsgBoxResult.No Then 'User chose No

                    TextBox1.Text = ""
                    textbox1Value = CInt(0)
                    TextBox2.Text = ""
                    textbox2Value = CInt(0)
                    TextBox3.Text = ""
                    textbox3Value = CInt(0)
                    TextBox4b.Text = ""
                    textbox4bValue = CInt(0)
                    TextBox5.Text = ""
                    textbox5Value = CInt(0)
                    TextBox6.Text = ""
                    textbox6Value = CInt(0)
                    TextBox7b.Text = ""
                    textbox7bValue = CInt(0)
                    TextBox8.Text = ""
                    textbox8Value = CInt(0)
                    TextBox9.Text = ""
                    textbox9Value = CInt(0)
                    CheckBox1.CheckState = System.Windows.Forms.CheckState.Unchecked
                    ' Hide keeps the instance and its fields alive; if the form is shown again,
                    ' its boxes are empty and CheckBox1 is unchecked.
                    Me.Hide()

                End If
                ' Reached after either answer, releasing the guard for the next save.
                savecounter = 0

        End Select
        Exit Sub
    End Sub
    ''' <summary>
    ''' Toggles between autofill and clearing on each state change, counting changes in
    ''' checkboxcounter rather than reading CheckState. It also fires for changes made by code, such
    ''' as the uncheck after a save.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged

        Select Case checkboxcounter
            Case Is = 0
                ' autofill runs before the counter is raised, so an exception from it leaves
                ' checkboxcounter at 0 and the next change tries autofill again.
                autofill()
                checkboxcounter = checkboxcounter + 1

            Case Else
                ' Wipes whatever autofill or typing put in the boxes, then gives focus to the
                ' first box.
                TextBox1.Text = ""
                textbox1Value = CInt(0)
                TextBox2.Text = ""
                textbox2Value = CInt(0)
                TextBox3.Text = ""
                textbox3Value = CInt(0)
                TextBox4b.Text = ""
                textbox4bValue = CInt(0)
                TextBox5.Text = ""
                textbox5Value = CInt(0)
                TextBox6.Text = ""
                textbox6Value = CInt(0)
                TextBox7b.Text = ""
                textbox7bValue = CInt(0)
                TextBox8.Text = ""
                textbox8Value = CInt(0)
                TextBox9.Text = ""
                textbox9Value = CInt(0)
                TextBox1.Focus()
                'Reset to counter to 0
                checkboxcounter = 0
        End Select

    End Sub
    ''' <summary>
    ''' autofill loads the figures for this exercise into the nine boxes. It takes the three lines
    ''' of the last save and shows them in their own rows.
    ''' </summary>
    Sub autofill()
        Dim thissql As String
        Dim mycommand As SqlCeCommand
        Dim myconnection As SqlCeConnection
        Dim datareader As SqlCeDataReader = Nothing
        ' Counter is the 1-based position of the row being read; lastdate holds the date of the
        ' first row.
        Dim Counter As Integer
        Dim lastdate As Date
        Counter = 1
        'Clear then fill last workout box with last set, weight and reps
        thisexercise = "Dumbbell Preacher Curls"
        ' The boxes are emptied first so that nothing typed or filled earlier remains when the
        ' query returns fewer than three rows.
        TextBox1.Text = "" '                       set_number
        TextBox2.Text = "" '                       weight
        TextBox3.Text = "" '                       reps

        TextBox4b.Text = "" '                      set_number
        TextBox5.Text = "" '                       weight
        TextBox6.Text = "" '                       reps

        TextBox7b.Text = "" '                      set_number
        TextBox8.Text = "" '                       weight
        TextBox9.Text = "" '                       reps
        ' These fields are what the boxes are filled from at the end. Zeroing them means a smaller
        ' result shows blanks, not the previous fill's values.
        SET1 = 0 : WEIGHT1 = 0 : REPS1 = 0
        SET2 = 0 : WEIGHT2 = 0 : REPS2 = 0
        SET3 = 0 : WEIGHT3 = 0 : REPS3 = 0

        ' There is no Catch here: an exception from Open, the query or a conversion passes to the
        ' caller after the Finally closes the reader and connection.
        myconnection = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        Try
        myconnection.Open()

        ' Sorting by date descending and then by exercise_id descending puts the newest day's
        ' last save first, its third line first. Rows saved from blank boxes, all zeros, are read
        ' too.
        thissql = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        ' The exercise name is passed as a parameter and must equal the literal the save handler
        ' writes.
        thissql = thissql & "(exercise = @exercise"
        thissql = thissql & ")  ORDER BY date DESC,exercise_id DESC"

        mycommand = New SqlCeCommand(thissql, myconnection)
        mycommand.Parameters.Add(New SqlCeParameter("@exercise", SqlDbType.NChar, 35))
        mycommand.Parameters("@exercise").Value = thisexercise
        datareader = mycommand.ExecuteReader

        ' Rows after the third are read but ignored. For example, rows (day 2, 3, 22, 6), (day 2,
        ' 2, 20, 8), (day 2, 1, 20, 10), (day 1, 1, 18, 10) fill the three rows with the day 2
        ' sets, and the day 1 row is skipped. If the newest day has fewer than three rows, the
        ' rest stay blank.
        Do While datareader.Read
            ' The first row fixes the day. Reading stops at the first row of an older day, so only
            ' the newest day's rows are used.
            If Counter = 1 Then lastdate = CDate(datareader.Item("date"))
            If CDate(datareader.Item("date")) <> lastdate Then Exit Do
            ' Later positions fill higher rows of boxes: position 3 goes to SET1 and the top row,
            ' position 1 to SET3 and the bottom row. A save's set 3, inserted last, therefore
            ' returns to the bottom row where it was typed.
            If Counter = 3 Then
                SET1 = CInt(datareader.Item("set_number"))
                WEIGHT1 = CInt(datareader.Item("weight"))
                REPS1 = CInt(datareader.Item("reps"))
            End If
            If Counter = 2 Then
                SET2 = CInt(datareader.Item("set_number"))
                WEIGHT2 = CInt(datareader.Item("weight"))
                REPS2 = CInt(datareader.Item("reps"))
            End If
            If Counter = 1 Then
                SET3 = CInt(datareader.Item("set_number"))
                WEIGHT3 = CInt(datareader.Item("weight"))
                REPS3 = CInt(datareader.Item("reps"))
            End If
            ' Counter keeps rising past 3 while rows of the same day remain, so after the loop it
            ' is one more than the number of that day's rows read.
            Counter = Counter + 1
        Loop
        Finally
            ' The reader is closed before the connection. datareader stays Nothing when the query
            ' never ran, hence the check.
            If Not datareader Is Nothing Then datareader.Close()
            If myconnection.State = ConnectionState.Open Then myconnection.Close()
        End Try

        ' If no records to show me a message and return from function
        If Counter = 1 Then
            ' Counter stays 1 when no row is read. The boxes below are still written either way.
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")

        End If

        ' Assigning an Integer to Text stores its digits, and comparing the text with 0 converts
        ' it back to a number, so a 0 shows as an empty box. For example, with only two rows that
        ' day, SET1, WEIGHT1 and REPS1 stay 0 and the top row stays blank. Only the Text is set
        ' here; the integer copies are refreshed from it at save time.
        TextBox1.Text = SET1
        If TextBox1.Text = 0 Then TextBox1.Text = ""
        TextBox2.Text = WEIGHT1
        If TextBox2.Text = 0 Then TextBox2.Text = ""
        TextBox3.Text = REPS1
        If TextBox3.Text = 0 Then TextBox3.Text = ""

        TextBox4b.Text = SET2
        If TextBox4b.Text = 0 Then TextBox4b.Text = ""
        TextBox5.Text = WEIGHT2
        If TextBox5.Text = 0 Then TextBox5.Text = ""
        TextBox6.Text = REPS2
        If TextBox6.Text = 0 Then TextBox6.Text = ""

        ' The bottom row holds the newest row read, so with a single row only TextBox7b to
        ' TextBox9 show values.
        TextBox7b.Text = SET3
        If TextBox7b.Text = 0 Then TextBox7b.Text = ""
        TextBox8.Text = WEIGHT3
        If TextBox8.Text = 0 Then TextBox8.Text = ""
        TextBox9.Text = REPS3
        If TextBox9.Text = 0 Then TextBox9.Text = ""

    End Sub
End Class
