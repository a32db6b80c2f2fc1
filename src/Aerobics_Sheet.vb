' Runs a cardio workout entry form backed by a SQL Server Compact database file. Picture-box
' keypad buttons type digits and a decimal point into whichever of six text boxes has focus, and
' each box is mirrored into a numeric field. Choosing an exercise from cmbExercise shows the
' worksheet panel, and the save key copies those numeric fields into a parameterized insert into
' cardioworkout_ppc. A second panel adds names to cardioex_ppc, and selecting a name in
' cmbExercise2 deletes it; LoadExercises and LoadExercises2 then refill both lists. Ticking
' CheckBox1 runs autofill, which reads the newest saved session for the shown exercise back into
' the boxes. Counter fields (clrcounter, savecounter, checkboxcounter and the decimalcounter
' flags) carry state between clicks, and the paths that empty the boxes also reset the matching
' decimal flags.
Imports System.Data.SqlServerCe
Public Class Aerobics_Sheet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the form through the designer's InitializeComponent before any handler can use the
    ''' controls.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Numeric mirrors of TextBox1 through TextBox6, copied in that order into the level, speed,
    ''' duration, distance, max_hr and cals_burned parameters when saving. textbox5Value and
    ''' textbox6Value are Single but are stored in Integer fields on save, which rounds any fraction
    ''' to a whole number.
    ''' </summary>
    Dim textbox1Value, textbox2Value, textbox3Value, textbox4bValue, textbox5Value As Single
    Dim textbox6Value, textbox7bValue As Single
    Dim textbox8Value, textbox9Value As Integer
    ''' <summary>
    ''' clrcounter is 1 only right after the clear key emptied the focused box, and a second clear
    ''' press in a row then empties all six. Digit presses, decimal presses and focus events set it
    ''' back to 0.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' savecounter is 1 while a save or an add is in progress, including while its message boxes
    ''' are open, so a second tap on either button does nothing until it returns to 0.
    ''' </summary>
    Dim savecounter As Integer = 0
    ''' <summary>
    ''' decimalcounterN is 1 once box N already holds a decimal point, so the decimal key adds no
    ''' second point. Clearing a box, opening a worksheet or running autofill resets or recomputes
    ''' it.
    ''' </summary>
    Dim decimalcounter1 As Integer = 0
    Dim decimalcounter2 As Integer = 0
    Dim decimalcounter3 As Integer = 0
    Dim decimalcounter4 As Integer = 0
    Dim decimalcounter5 As Integer = 0
    Dim decimalcounter6 As Integer = 0
    ''' <summary>
    ''' user_name, workout_date and thisexercise are filled in the save handler and bound as the
    ''' first three insert parameters.
    ''' </summary>
    Dim user_name As String
    Dim workout_date As Date
    Dim thisexercise As String
    ' variables below MUST be specific to this worksheet
    Dim varLevel As Single
    ''' <summary>
    ''' Together with varLevel, these hold the values bound to the insert parameters at save time.
    ''' varHeartRate and varCalsBurned are Integer to match the Int parameters max_hr and
    ''' cals_burned.
    ''' </summary>
    Dim varSpeed As Single
    Dim varDuration As Single
    Dim varDistance As Single
    Dim varHeartRate As Integer
    Dim varCalsBurned As Integer
    Dim varLevelString As Single
    Dim varSpeedString As Single
    Dim varDurationString As Single
    Dim varDistanceString As Single
    ''' <summary>
    ''' exname is the exercise the worksheet is showing. It is set from cmbExercise, from a newly
    ''' added name, or from excLabel when autofill is requested. newExercise holds the name typed
    ''' into newEx.
    ''' </summary>
    Dim exname As String
    Dim newExercise As String

    ' copy variables here for storing info temporarily for autofill option
    Dim textbox1Value2, textbox2Value2, textbox3Value2, textbox4bValue2, textbox5Value2 As String
    Dim textbox6Value2, textbox7bValue2 As String
    Dim textbox8Value2, textbox9Value2 As String
    ''' <summary>
    ''' checkboxcounter counts CheckBox1 state changes: at 0 the next change runs autofill, and at 1
    ''' the next change clears the boxes instead.
    ''' </summary>
    Dim checkboxcounter As Integer = 0
    Dim thisexercisechecked As String

    ''' <summary>
    ''' Entry point when this form is the startup object: runs the message loop with a new
    ''' Aerobics_Sheet as the main form, so the application ends when that form closes.
    ''' </summary>
    Shared Sub Main()
        Application.Run(New Aerobics_Sheet)
    End Sub

    ''' <summary>
    ''' Always shows a fresh WorkoutWizard: an existing one tracked in formTracker is closed first
    ''' and replaced, unlike Button6, which reuses its form.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else
            ' Closing the old wizard before replacing it keeps at most one of these tracked
            ' instances open.
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If
        formTracker.frmWorkoutWizard.Show()

    End Sub

    ''' <summary>
    ''' Both exercise lists are filled from the same query before the form is first used.
    ''' </summary>
    Private Sub Aerobics_Sheet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadExercises()
        LoadExercises2()
    End Sub

    ''' <summary>
    ''' Keypad digit 1. Only the focused box takes the digit, so at most one branch below acts. Each
    ''' box is capped: if appending makes the text's number exceed 10000, the box restarts with just
    ''' this digit. For example, 1000 then 1 gives 10001, which resets to 1, while 999 then 1 gives
    ''' 9991 and stays.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Any digit press cancels a pending clear-all, so the next clear press empties only the
        ' focused box.
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "1"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If
            ' The saved value comes from this numeric copy, not from the box text. Keypad presses,
            ' clears and autofill update it, so text typed directly does not reach the database.
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "1"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "1"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "1"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "1"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "1"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "1"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "1"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "1"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "1"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "1"
            End If
            textbox6Value = TextBox6.Text
        End If

    End Sub

    ''' <summary>
    ''' Keypad digit 2, with the same append, 10000 cap and mirror update as digit 1. For example,
    ''' 5000 then 2 gives 50002, which resets to 2, while 500 then 2 gives 5002 and stays.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "2"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "2"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "2"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "2"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "2"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "2"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "2"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "2"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "2"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "2"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "2"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "2"
            End If
            textbox6Value = TextBox6.Text
        End If

    End Sub

    ''' <summary>
    ''' Keypad digit 3, same pattern. For example, 1234 then 3 gives 12343, which resets to 3, while
    ''' 123 then 3 gives 1233 and is kept.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "3"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "3"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "3"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "3"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "3"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "3"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "3"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "3"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "3"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "3"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "3"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "3"
            End If
            textbox6Value = TextBox6.Text
        End If

    End Sub

    ''' <summary>
    ''' Keypad digit 4, same pattern. For example, 2500 then 4 gives 25004, which is above the cap,
    ''' so the box shows just 4.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "4"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "4"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "4"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "4"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "4"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "4"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "4"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "4"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "4"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "4"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "4"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "4"
            End If
            textbox6Value = TextBox6.Text
        End If

    End Sub

    ''' <summary>
    ''' Keypad digit 5, same pattern. For example, 45 then 5 gives 455, well under the cap, and
    ''' textbox values follow the new text.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "5"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "5"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "5"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "5"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "5"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "5"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "5"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "5"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "5"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "5"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "5"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "5"
            End If
            textbox6Value = TextBox6.Text
        End If

    End Sub

    ''' <summary>
    ''' Keypad digit 6, same pattern. For example, 9999 then 6 gives 99996, which resets the box to
    ''' 6.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "6"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "6"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "6"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "6"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "6"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "6"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "6"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "6"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "6"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "6"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "6"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "6"
            End If
            textbox6Value = TextBox6.Text
        End If

    End Sub

    ''' <summary>
    ''' Keypad digit 7, same pattern. For example, 1000 then 7 gives 10007, which is just over the
    ''' cap and resets to 7.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "7"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "7"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "7"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "7"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "7"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "7"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "7"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "7"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "7"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "7"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "7"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "7"
            End If
            textbox6Value = TextBox6.Text
        End If

    End Sub

    ''' <summary>
    ''' Keypad digit 8, same pattern. For example, 12.5 then 8 gives 12.58, which stays because the
    ''' cap compares the number, not the length.
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "8"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "8"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "8"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "8"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "8"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "8"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "8"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "8"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "8"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "8"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "8"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "8"
            End If
            textbox6Value = TextBox6.Text
        End If

    End Sub

    ''' <summary>
    ''' Keypad digit 9, same pattern. For example, 999 then 9 gives 9999, which stays, and one more
    ''' 9 gives 99999, which resets to 9.
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "9"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "9"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "9"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "9"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "9"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "9"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "9"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "9"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "9"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "9"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "9"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "9"
            End If
            textbox6Value = TextBox6.Text
        End If


    End Sub

    ''' <summary>
    ''' Keypad digit 0, same pattern. For example, 1000 then 0 gives 10000, which is not above the
    ''' cap and stays, but 10000 then 0 gives 100000 and the box resets to a lone 0.
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "0"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "0"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "0"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "0"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "0"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "0"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "0"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "0"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "0"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "0"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "0"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "0"
            End If
            textbox6Value = TextBox6.Text
        End If


    End Sub

    ''' <summary>
    ''' Decimal key. It acts only for the first four boxes; the TextBox5 and TextBox6 branches are
    ''' empty, so heart rate and calories get no point from the keypad. After appending, the flag
    ''' blocks a second point, and the box text goes to the Value2 string rather than the numeric
    ''' mirror. The mirror catches up on the next digit: 12, then the point, then 5 leaves
    ''' textbox1Value at 12 until the 5 makes it 12.5.
    ''' </summary>
    Private Sub PictureBox14_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox14.Click
        clrcounter = 0
        If decimalcounter1 = 0 Then
            If TextBox1.Focused = True Then
                TextBox1.Text = TextBox1.Text & "."
                textbox1Value2 = TextBox1.Text
                decimalcounter1 = 1
            End If
        End If
        If decimalcounter2 = 0 Then
            If TextBox2.Focused = True Then
                TextBox2.Text = TextBox2.Text & "."
                textbox2Value2 = TextBox2.Text
                decimalcounter2 = 1
            End If
        End If
        If decimalcounter3 = 0 Then
            If TextBox3.Focused = True Then
                TextBox3.Text = TextBox3.Text & "."
                textbox3Value2 = TextBox3.Text
                decimalcounter3 = 1
            End If
        End If
        If decimalcounter4 = 0 Then
            If TextBox4b.Focused = True Then
                TextBox4b.Text = TextBox4b.Text & "."
                textbox4bValue2 = TextBox4b.Text
                decimalcounter4 = 1
            End If
        End If
        If decimalcounter5 = 0 Then
            If TextBox5.Focused = True Then
            End If
        End If
        If decimalcounter6 = 0 Then
            If TextBox6.Focused = True Then
            End If
        End If

    End Sub

    ''' <summary>
    ''' Clear key, in two stages. One press empties only the focused box, zeroes its mirror and
    ''' decimal flag, and sets clrcounter to 1. A second press with nothing in between finds
    ''' clrcounter at 1, empties all six boxes, resets every flag and moves focus to TextBox1.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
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
            clrcounter = 0
            ' Once focus lands on TextBox1, the TextBox1 branch below also runs on this same
            ' press, emptying it again and setting clrcounter back to 1, so a further press
            ' repeats the full clear.
            TextBox1.Focus()
            decimalcounter1 = 0
            decimalcounter2 = 0
            decimalcounter3 = 0
            decimalcounter4 = 0
            decimalcounter5 = 0
            decimalcounter6 = 0
        End If
        If TextBox1.Focused = True Then
            TextBox1.Text = ""
            textbox1Value = 0
            clrcounter = 1
            decimalcounter1 = 0
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = ""
            textbox2Value = 0
            clrcounter = 1
            decimalcounter2 = 0
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = ""
            textbox3Value = 0
            clrcounter = 1
            decimalcounter3 = 0
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = ""
            textbox4bValue = 0
            clrcounter = 1
            decimalcounter4 = 0
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = ""
            textbox5Value = 0
            clrcounter = 1
            decimalcounter5 = 0
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = ""
            textbox6Value = 0
            clrcounter = 1
            decimalcounter6 = 0
        End If
    End Sub

    ''' <summary>
    ''' Moving focus to any box cancels a pending clear-all, so the two clear presses only empty
    ''' everything when focus stays put between them.
    ''' </summary>
    Private Sub TextBox1_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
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

    ''' <summary>
    ''' Next-field key: moves focus one box along the order 1, 2, 3, 4b, 5, 6 and back to 1.
    ''' jumpcounter stops after one move; without it, focusing TextBox2 would make the next test
    ''' true, and one press would cascade through every later box and end back at TextBox1.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        Dim jumpcounter As Integer = 0
        If TextBox1.Focused = True And jumpcounter = 0 Then
            TextBox2.Focus()
            jumpcounter = 1
        End If
        If TextBox2.Focused = True And jumpcounter = 0 Then
            TextBox3.Focus()
            jumpcounter = 1
        End If
        If TextBox3.Focused = True And jumpcounter = 0 Then
            TextBox4b.Focus()
            jumpcounter = 1
        End If
        If TextBox4b.Focused = True And jumpcounter = 0 Then
            TextBox5.Focus()
            jumpcounter = 1
        End If
        If TextBox5.Focused = True And jumpcounter = 0 Then
            TextBox6.Focus()
            jumpcounter = 1
        End If
        If TextBox6.Focused = True And jumpcounter = 0 Then
            TextBox1.Focus()
            jumpcounter = 1
        End If
    End Sub

    ''' <summary>
    ''' Save key. Copies the mirrors into the var fields, stamps today's date and the fixed user
    ''' name, and inserts one row into cardioworkout_ppc.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        ' savecounter blocks a second save while this one or its prompt is still open; both the
        ' error path and the normal end set it back to 0.
        If savecounter = 0 Then
            savecounter = 1
            ' code must be specific to this worksheet only ' store information in SQL CE DataBase
            varLevel = textbox1Value
            varSpeed = textbox2Value
            varDuration = textbox3Value
            varDistance = textbox4bValue
            varHeartRate = textbox5Value
            varCalsBurned = textbox6Value
            ' Date.Today has no time part, so every session saved on one day carries the same date
            ' value.
            workout_date = Date.Today
            ' Every row saved from this form carries this same fixed user name.
            user_name = "xxx"
            thisexercise = exname

            Dim saveConnection As SqlCeConnection = Nothing

            Try 'begin saving data to database
                ' Same database file as the load, add, delete and autofill queries use.
                saveConnection = New SqlCeConnection("Data Source =\My Documents\pww_cardio_dbase.sdf")
                Dim Cmd As SqlCeCommand = saveConnection.CreateCommand

                ' SQL Server Compact binds ? markers by position, so the Parameters.Add calls
                ' below must stay in the same order as this column list; the names serve only the
                ' Item lookups.
                Cmd.CommandText = "Insert Into cardioworkout_ppc(user_name,date,exercise,level,speed,duration,distance,max_hr,cals_burned) Values (?,?,?,?,?,?,?,?,?)"
                Cmd.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                Cmd.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                Cmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                ' level, speed, duration and distance are sent as Money, a fixed-point type with
                ' four decimal places, so the Single values are stored at that precision.
                Cmd.Parameters.Add(New SqlCeParameter("level", SqlDbType.Money))
                Cmd.Parameters.Add(New SqlCeParameter("speed", SqlDbType.Money))
                Cmd.Parameters.Add(New SqlCeParameter("duration", SqlDbType.Money))
                Cmd.Parameters.Add(New SqlCeParameter("distance", SqlDbType.Money))
                Cmd.Parameters.Add(New SqlCeParameter("max_hr", SqlDbType.Int))
                Cmd.Parameters.Add(New SqlCeParameter("cals_burned", SqlDbType.Int))

                Cmd.Parameters.Item("user_name").Value = user_name 'parameterized query
                Cmd.Parameters.Item("date").Value = workout_date
                Cmd.Parameters.Item("exercise").Value = thisexercise
                Cmd.Parameters.Item("level").Value = varLevel
                Cmd.Parameters.Item("speed").Value = varSpeed
                Cmd.Parameters.Item("duration").Value = varDuration
                Cmd.Parameters.Item("distance").Value = varDistance
                Cmd.Parameters.Item("max_hr").Value = varHeartRate
                Cmd.Parameters.Item("cals_burned").Value = varCalsBurned

                ' The connection is opened only after the command is fully built, so a failure in
                ' Open and one in ExecuteNonQuery both land in the same Catch.
                saveConnection.Open()
                Cmd.ExecuteNonQuery()
            Catch SqlEx As SqlCeException
                MsgBox("Your " + thisexercise + " session could not be saved. " & SqlEx.Message, , "Workout Wizard")
                savecounter = 0
                Exit Sub
            Finally
                ' Closed here whether the insert succeeded or threw, so the database file is not
                ' left open between saves.
                If saveConnection.State = ConnectionState.Open Then
                    saveConnection.Close()
                End If
            End Try

            ' Yes empties the worksheet for the next session of the same exercise, No hides the
            ' form, and Cancel leaves the just-saved values in the boxes, where another save would
            ' insert them again.
            Dim result As MsgBoxResult 'code must be same for each worksheet. Only messages will vary.
            result = MsgBox("Your " + thisexercise + " session has been saved. Will you be adding more sessions for this exercise?", MsgBoxStyle.YesNoCancel, "Workout Wizard")
            Select Case result
                Case MsgBoxResult.Yes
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
                    TextBox1.Focus()
                    decimalcounter1 = 0
                    decimalcounter2 = 0
                    decimalcounter3 = 0
                    decimalcounter4 = 0
                    decimalcounter5 = 0
                    decimalcounter6 = 0
                Case MsgBoxResult.No
                    ' Hide keeps this form and its fields alive rather than closing it.
                    Me.Hide()
            End Select
            savecounter = 0
        End If
    End Sub

    ''' <summary>
    ''' Fills cmbExercise, the list that opens a worksheet, with each distinct exercise name in
    ''' alphabetical order; DISTINCT keeps duplicate rows from showing twice.
    ''' </summary>
    Private Sub LoadExercises()
        Dim dbConnection As System.Data.SqlServerCe.SqlCeConnection
        Dim dbCommand As System.Data.SqlServerCe.SqlCeCommand
        Dim dbReader As System.Data.SqlServerCe.SqlCeDataReader

        ' A fresh connection for each load, opened here and closed after the reader, so the two
        ' loads run one after the other on separate connections.
        dbConnection = New SqlCeConnection("Data Source=\My Documents\pww_cardio_dbase.sdf") 'information to connect to database
        dbConnection.Open() 'connects to database

        dbCommand = New SqlCeCommand("SELECT DISTINCT exercise FROM cardioex_ppc ORDER BY exercise ASC", dbConnection) '"SELECT FROM" command queries database for information
        'the filtered information is inserted into a CE Data Reader using command.ExecuteReader
        dbReader = dbCommand.ExecuteReader()

        ' Clearing first makes each reload replace the list rather than add to it. If this raises
        ' SelectedIndexChanged with no selection, the handler's empty-text check stops it.
        cmbExercise.Items.Clear() 'clears combobox 
        Do While dbReader.Read() = True 'loops through each record to query for the fields specified in the code and insert it into combobox
            cmbExercise.Items.Add(dbReader.Item("exercise"))
        Loop
        dbReader.Close() ' close data reader
        dbConnection.Close() ' close connection
    End Sub
    ''' <summary>
    ''' Same query as LoadExercises, but fills cmbExercise2, the list whose selection deletes an
    ''' exercise. Both are called together wherever the names change.
    ''' </summary>
    Private Sub LoadExercises2()
        Dim dbConnection As System.Data.SqlServerCe.SqlCeConnection
        Dim dbCommand As System.Data.SqlServerCe.SqlCeCommand
        Dim dbReader As System.Data.SqlServerCe.SqlCeDataReader

        dbConnection = New SqlCeConnection("Data Source=\My Documents\pww_cardio_dbase.sdf") 'information to connect to database
        dbConnection.Open() 'connects to database

        dbCommand = New SqlCeCommand("SELECT DISTINCT exercise FROM cardioex_ppc ORDER BY exercise ASC", dbConnection) '"SELECT FROM" command queries database for information
        'the filtered information is inserted into a CE Data Reader using command.ExecuteReader()
        dbReader = dbCommand.ExecuteReader()

        cmbExercise2.Items.Clear() 'clears combobox 
        Do While dbReader.Read() = True 'loops through each record to query for the fields specified in the code and insert it into combobox
            cmbExercise2.Items.Add(dbReader.Item("exercise"))
        Loop
        dbReader.Close() ' close data reader
        dbConnection.Close() ' close connection
    End Sub

    ''' <summary>
    ''' Picking an exercise opens its worksheet; empty text, as when nothing is selected, does
    ''' nothing.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExercise.SelectedIndexChanged
        If cmbExercise.Text = "" Then
            Exit Sub
        Else
            createWorksheet()
        End If

    End Sub
    ''' <summary>
    ''' Prepares the worksheet for the exercise chosen in cmbExercise. It resets autofill state and
    ''' the decimal flags, shows the name in excLabel, brings Panel1 forward, and empties all six
    ''' boxes together with their mirrors.
    ''' </summary>
    Private Sub createWorksheet()
        ' Unchecking comes before zeroing checkboxcounter. If the box was checked, the change
        ' fires CheckStateChanged while the counter is still 1, which takes the clearing branch;
        ' zeroing first would make that event run autofill instead.
        CheckBox1.CheckState = CheckState.Unchecked
        checkboxcounter = 0
        decimalcounter1 = 0
        decimalcounter2 = 0
        decimalcounter3 = 0
        decimalcounter4 = 0
        decimalcounter5 = 0
        decimalcounter6 = 0
        exname = cmbExercise.Text
        If exname = "" Then
            Exit Sub
        Else
            excLabel.Text = exname 'store exercise name in label located to left of input boxes
            Panel1.BringToFront() 'display panel containing worksheet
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
            TextBox1.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Like createWorksheet, but for the name just added through Button1: it takes newExercise and
    ''' leaves CheckBox1 and checkboxcounter as they are.
    ''' </summary>
    Private Sub createWorksheet2()
        decimalcounter1 = 0
        decimalcounter2 = 0
        decimalcounter3 = 0
        decimalcounter4 = 0
        decimalcounter5 = 0
        decimalcounter6 = 0
        exname = newExercise
        If exname = "" Then
            Exit Sub
        Else
            excLabel.Text = exname 'store exercise name in label located to left of input boxes
            Panel1.BringToFront() 'display panel containing worksheet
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
            TextBox1.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Shows Panel2 over the other panels; Panel1 comes back when an exercise is chosen or a new
    ''' one is opened.
    ''' </summary>
    Private Sub PictureBox15_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox15.Click
        Panel2.BringToFront()
    End Sub

    ''' <summary>
    ''' Adds the name typed in newEx to cardioex_ppc. It shares savecounter with the save key, so
    ''' neither starts while the other's insert or prompt is pending.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        newExercise = newEx.Text 'get the exercise name from the textbox where the new name is inserted
        If newExercise = "" Then 'if empty a warning will pop up asking to enter a name
            MsgBox("Please enter a name for the new exercise.", , "Workout Wizard")
            newEx.Focus()
        Else
            If savecounter = 0 Then
                savecounter = 1
                Dim addConnection As SqlCeConnection = Nothing
                Try 'begin saving data to database
                    addConnection = New SqlCeConnection("Data Source =\My Documents\pww_cardio_dbase.sdf")
                    Dim Cmd As SqlCeCommand = addConnection.CreateCommand
                    ' The name is bound as a parameter, so quotes or other SQL characters in it
                    ' are stored as typed.
                    Cmd.CommandText = "Insert Into cardioex_ppc(exercise) Values (?)"
                    Cmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                    Cmd.Parameters.Item("exercise").Value = newExercise

                    addConnection.Open()
                    Cmd.ExecuteNonQuery()
                Catch ax As SqlCeException
                    MsgBox(newExercise & " could not be added. " & ax.Message, , "Workout Wizard")
                    savecounter = 0
                    Exit Sub
                Finally
                    If addConnection.State = ConnectionState.Open Then
                        addConnection.Close()
                    End If
                    ' Runs on success and failure alike, so the entry box is emptied even when the
                    ' insert fails; newExercise still holds the name for the prompts and
                    ' createWorksheet2.
                    newEx.Text = ""
                End Try
                ' Yes opens a worksheet for the new name right away without reloading the lists,
                ' so the name appears in them after the next reload. No reloads both lists now.
                Dim result As MsgBoxResult
                result = MsgBox(newExercise & " has been added to your cardio exercise list. Would you like to use this worksheet now? ", MsgBoxStyle.YesNo, "Workout Wizard")
                Select Case result
                    Case MsgBoxResult.Yes
                        createWorksheet2()
                    Case MsgBoxResult.No
                        LoadExercises()
                        LoadExercises2()
                End Select
                savecounter = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reloads both exercise lists on demand, picking up names changed since the last load.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        LoadExercises()
        LoadExercises2()
    End Sub

    ''' <summary>
    ''' Shows the journal notes form, creating it only when formTracker has none, so an existing
    ''' instance is reused.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If formTracker.frm_aerobic_journal_addnotes Is Nothing Then
            formTracker.frm_aerobic_journal_addnotes = New aerobic_journal_addnotes
        End If
        formTracker.frm_aerobic_journal_addnotes.Show()
    End Sub

    ''' <summary>
    ''' Selecting a name in cmbExercise2 asks to delete it. Yes removes every cardioex_ppc row with
    ''' that exact name and reloads both lists; No and Cancel change nothing. Sessions already saved
    ''' for that exercise in cardioworkout_ppc are not touched by this statement.
    ''' </summary>
    Private Sub cmbExercise2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExercise2.SelectedIndexChanged
        If cmbExercise2.Text = "" Then
            Exit Sub
        Else
            Dim removeex As String = cmbExercise2.Text
            Dim result As MsgBoxResult
            'two lines below are standard code to use in all drop down remove exercise fields
            result = MsgBox("Permanently delete " + removeex + " from the exercise list?", MsgBoxStyle.YesNoCancel, "Workout Wizard")
            Select Case result
                Case MsgBoxResult.Yes
                    Dim dbConnection2 As System.Data.SqlServerCe.SqlCeConnection
                    Dim dbCommand2 As System.Data.SqlServerCe.SqlCeCommand
                    Dim dbReader2 As System.Data.SqlServerCe.SqlCeDataReader
                    dbConnection2 = New System.Data.SqlServerCe.SqlCeConnection("Data Source=\My Documents\pww_cardio_dbase.sdf") 'setup a connection to the database
                    dbConnection2.Open() 'open the connection
                    ' The name is matched through a parameter, so an exercise whose name contains
                    ' a quote is still found and deleted.
                    Dim sqlCommand As String = "DELETE FROM cardioex_ppc WHERE " 'the delete command begins with "DELETE FROM tablename WHERE"
                    sqlCommand = sqlCommand & "(exercise = ?" 'this a criteria that the DELETE command uses to decide which record to delete
                    sqlCommand = sqlCommand & ")"
                    dbCommand2 = New SqlCeCommand(sqlCommand, dbConnection2)
                    dbCommand2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                    dbCommand2.Parameters.Item("exercise").Value = cmbExercise2.Text
                    ' The DELETE runs through ExecuteReader; it yields no result rows, and the
                    ' reader is closed at once so the connection can close.
                    dbReader2 = dbCommand2.ExecuteReader()
                    dbReader2.Close()
                    dbConnection2.Close()
                    MsgBox("The exercise has been deleted.", , "Workout Wizard")
                    LoadExercises()
                    LoadExercises2()
                Case MsgBoxResult.No
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Toggles autofill by counting changes rather than reading CheckState. With checkboxcounter at
    ''' 0 it loads the last saved session for the exercise in excLabel and moves the counter to 1.
    ''' Otherwise it empties all six boxes and resets the decimal flags and the counter.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        If checkboxcounter = 0 Then
            exname = excLabel.Text
            thisexercisechecked = exname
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
            TextBox1.Focus()
            decimalcounter1 = 0
            decimalcounter2 = 0
            decimalcounter3 = 0
            decimalcounter4 = 0
            decimalcounter5 = 0
            decimalcounter6 = 0
            checkboxcounter = 0
        End If
    End Sub
    ''' <summary>
    ''' Fills the six boxes with the most recently saved session of exname. The query returns every
    ''' matching row newest first, and only the first row read is kept. If no row matches, all six
    ''' last values stay 0.
    ''' </summary>
    Sub autofill()
        'begin individual code for this form
        Dim lastLevel, lastSpeed, lastDuration, lastDistance As Single
        Dim lastHeartRate, lastCalsBurned As Integer
        Dim num As Integer = 1
        thisexercise = exname
        TextBox1.Text = "" 'clear textboxes
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        varLevel = 0
        varSpeed = 0
        varDuration = 0
        varDistance = 0
        varHeartRate = 0
        varCalsBurned = 0
        Dim dbConnection2 As System.Data.SqlServerCe.SqlCeConnection
        Dim dbCommand2 As System.Data.SqlServerCe.SqlCeCommand
        Dim dbReader2 As System.Data.SqlServerCe.SqlCeDataReader
        dbConnection2 = New System.Data.SqlServerCe.SqlCeConnection("Data Source=\My Documents\pww_cardio_dbase.sdf") 'setup a connection to the database
        dbConnection2.Open() 'open the connection
        ' Dates carry no time of day, so sessions on the same day are ordered by exercise_id,
        ' which grows with each save: the last session saved comes first.
        Dim sqlCommand As String = "SELECT date,level,speed,duration,distance,max_hr,cals_burned FROM cardioworkout_ppc WHERE "  'beginning of sql command
        sqlCommand = sqlCommand & "(exercise = ?" 'filter on the exercise name
        sqlCommand = sqlCommand & ")  ORDER BY date DESC,exercise_id DESC" 'newest entry first
        'create a process to query against the database according to the sql command
        dbCommand2 = New SqlCeCommand(sqlCommand, dbConnection2)
        dbCommand2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        dbCommand2.Parameters.Item("exercise").Value = thisexercise
        'begin inserting information into text boxes based on the queried information
        dbReader2 = dbCommand2.ExecuteReader()
        ' num counts rows only to pick out the first one; the loop still reads every remaining
        ' match before the reader is closed.
        Do While dbReader2.Read()
            If num = 1 Then
                ' Money columns come back as Decimal and are narrowed to Single here, while max_hr
                ' and cals_burned are read into Integer fields.
                lastLevel = dbReader2("level")
                lastSpeed = dbReader2("speed")
                lastDuration = dbReader2("duration")
                lastDistance = dbReader2("distance")
                lastHeartRate = dbReader2("max_hr")
                lastCalsBurned = dbReader2("cals_burned")
            End If
            num = num + 1

        Loop
        dbReader2.Close()
        dbConnection2.Close()
        ' No matching row and a row whose six values are all zero look the same here, so both show
        ' this message; the boxes are still filled below and then blanked by the zero checks.
        If lastLevel = 0 And lastSpeed = 0 And lastDuration = 0 And lastDistance = 0 And lastHeartRate = 0 And lastCalsBurned = 0 Then
            MsgBox("Sorry, There are no entries to display for this exercise.", , "Workout Wizard")
        End If
        ' Each value goes to its box and to its mirror, so a save straight after autofill stores
        ' these same numbers again as a new row.
        TextBox1.Text = lastLevel
        textbox1Value = lastLevel
        ' The decimal flag follows the shown text. For example, a speed of 6.5 sets it to 1 so the
        ' keypad adds no second point, while 30 leaves it at 0.
        If TextBox1.Text.IndexOf(".") >= 0 Then decimalcounter1 = 1 Else decimalcounter1 = 0
        ' A zero shows as an empty box; its mirror stays 0, and the flag is already 0 because a
        ' plain zero has no point.
        If TextBox1.Text = 0 Then
            TextBox1.Text = ""
        End If
        TextBox2.Text = lastSpeed
        textbox2Value = lastSpeed
        If TextBox2.Text.IndexOf(".") >= 0 Then decimalcounter2 = 1 Else decimalcounter2 = 0
        If TextBox2.Text = 0 Then
            TextBox2.Text = ""
        End If
        TextBox3.Text = lastDuration
        textbox3Value = lastDuration
        If TextBox3.Text.IndexOf(".") >= 0 Then decimalcounter3 = 1 Else decimalcounter3 = 0
        If TextBox3.Text = 0 Then
            TextBox3.Text = ""
        End If
        TextBox4b.Text = lastDistance 'units are carried over from original entry
        textbox4bValue = lastDistance
        If TextBox4b.Text.IndexOf(".") >= 0 Then decimalcounter4 = 1 Else decimalcounter4 = 0
        If TextBox4b.Text = 0 Then
            TextBox4b.Text = ""
        End If
        ' Heart rate and calories are Integer, so they show no fraction and need no decimal flag,
        ' matching the decimal key's empty branches for these boxes.
        TextBox5.Text = lastHeartRate
        textbox5Value = lastHeartRate
        If TextBox5.Text = 0 Then
            TextBox5.Text = ""
        End If
        TextBox6.Text = lastCalsBurned
        textbox6Value = lastCalsBurned
        If TextBox6.Text = 0 Then
            TextBox6.Text = ""
        End If
    End Sub
End Class
