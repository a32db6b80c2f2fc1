' Records three lines of set number, weight and reps for the Reverse Dumbbell Lateral Raises
' exercise on a form driven by on-screen keys, and stores them in a SQL Server Compact database
' file. Digit images append to whichever of the nine grid text boxes holds focus, and a next image
' moves focus through the grid. A clear image empties one field or, pressed twice running, the
' whole grid; clrcounter is the state that these handlers and the GotFocus handlers share. Saving
' reads the nine boxes' text, turns blanks into 0 and inserts one workout_ppc row per grid line.
' Checking the box calls autofill, which reads the newest saved rows for this exercise back into
' the grid, and the next change of the box clears the grid again.
Imports System.Data.SqlServerCe

''' <summary>
''' The nine text boxes form a grid read line by line: TextBox1, TextBox2 and TextBox3 hold set,
''' weight and reps of the first line, TextBox4b, TextBox5 and TextBox6 the second, and TextBox7b,
''' TextBox8 and TextBox9 the third; the save handler maps them in that order.
''' </summary>
Public Class Reverse_Dumbbell_Lateral_Raises_Sheet
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Integer copies of the nine fields, kept beside their Text and updated by the digit, clear
    ''' and save handlers. The save handler reloads all nine from Text before use, so a mirror that
    ''' lags behind its field, as after autofill, is not what gets stored.
    ''' </summary>
    Dim textbox1Value, textbox2Value, textbox3Value, textbox4bValue, textbox5Value, textbox6Value As Integer
    Dim textbox7bValue, textbox8Value, textbox9Value As Integer
    ''' <summary>
    ''' Arms the clear key: 1 after a clear press has emptied the focused field, so that the next
    ''' clear press empties the whole grid. Any digit press and any field gaining focus set it back
    ''' to 0, so only two clear presses in a row with nothing in between reach the full clear.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' Set to 1 while a save is in progress and back to 0 when it fails or after the closing
    ''' prompt; the save handler does nothing while it is 1.
    ''' </summary>
    Dim savecounter As Integer = 0
    Dim user_name As String
    Dim workout_date As Date
    Dim thisexercise As String
    ''' <summary>
    ''' Values handed to the three insert commands: grid line n becomes one row built from exSetn,
    ''' exWeightn and exRepsn.
    ''' </summary>
    Dim exSet1, exWeight1, exReps1 As Integer
    Dim exSet2, exWeight2, exReps2 As Integer
    Dim exSet3, exWeight3, exReps3 As Integer
    ''' <summary>
    ''' Counts changes of CheckBox1 instead of reading its state: at 0 the next change runs autofill
    ''' and sets it to 1, at 1 the next change clears the grid and sets it back to 0. It stays in
    ''' step with the box only because every change goes through that handler, including the uncheck
    ''' done after a save.
    ''' </summary>
    Dim checkboxcounter As Integer = 0
    ''' <summary>
    ''' Values read by autofill, line one in SET1, WEIGHT1 and REPS1. Each autofill call resets all
    ''' nine to 0 first, so a slot with no matching row shows empty instead of a value left from an
    ''' earlier call.
    ''' </summary>
    Dim SET1, WEIGHT1, REPS1 As Integer
    Dim SET2, WEIGHT2, REPS2 As Integer
    Dim SET3, WEIGHT3, REPS3 As Integer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Entry point: Application.Run shows this form and pumps messages until the form is closed.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New Reverse_Dumbbell_Lateral_Raises_Sheet)
    End Sub

    ''' <summary>
    ''' Shows a fresh WorkoutWizard. A wizard already held in formTracker.frmWorkoutWizard is closed
    ''' first, so after this handler the shared reference points at the window just shown rather
    ''' than at a closed one.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If (formTracker.frmWorkoutWizard Is Nothing) Then
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub

    ''' <summary>
    ''' Gives TextBox1 focus at start, since every digit handler acts only on the focused field;
    ''' with no field focused, digit clicks change no text.
    ''' </summary>
    Private Sub Reverse_Dumbbell_Lateral_Raises_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Digit key 1. Like the other nine digit handlers, it disarms the full clear and appends its
    ''' digit to the focused field, if any, relying on that field keeping focus while the image is
    ''' clicked. Only one field can hold focus, so at most one branch below changes text.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        clrcounter = 0
        If (TextBox1.Focused) Then
            TextBox1.Text = TextBox1.Text & "1"
            ' The text is compared as a number, so a field holds at most 10000. If the new digit
            ' pushes it past that, the field restarts with just the digit: "1000" becomes "10001",
            ' which is over 10000, so it is replaced by "1"; "999" becomes "9991" and stays.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If
            ' Converts the text to Integer for the mirror. The field's text keeps any leading
            ' zero, so "01" shows as typed while the mirror holds 1.
            textbox1Value = TextBox1.Text
        End If
        If (TextBox2.Focused) Then
            TextBox2.Text = TextBox2.Text & "1"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "1"
            End If
            textbox2Value = TextBox2.Text
        End If
        If (TextBox3.Focused) Then
            TextBox3.Text = TextBox3.Text & "1"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "1"
            End If
            textbox3Value = TextBox3.Text
        End If
        If (TextBox4b.Focused) Then
            TextBox4b.Text = TextBox4b.Text & "1"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "1"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If (TextBox5.Focused) Then
            TextBox5.Text = TextBox5.Text & "1"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "1"
            End If
            textbox5Value = TextBox5.Text
        End If
        If (TextBox6.Focused) Then
            TextBox6.Text = TextBox6.Text & "1"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "1"
            End If
            textbox6Value = TextBox6.Text
        End If
        If (TextBox7b.Focused) Then
            TextBox7b.Text = TextBox7b.Text & "1"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "1"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If (TextBox8.Focused) Then
            TextBox8.Text = TextBox8.Text & "1"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "1"
            End If
            textbox8Value = TextBox8.Text
        End If
        If (TextBox9.Focused) Then
            TextBox9.Text = TextBox9.Text & "1"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "1"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit key 2: the same steps as key 1, appending "2"; a field pushed past 10000 restarts as
    ''' "2".
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0
        If (TextBox1.Focused) Then
            TextBox1.Text = TextBox1.Text & "2"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "2"
            End If
            textbox1Value = TextBox1.Text
        End If
        If (TextBox2.Focused) Then
            TextBox2.Text = TextBox2.Text & "2"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "2"
            End If
            textbox2Value = TextBox2.Text
        End If
        If (TextBox3.Focused) Then
            TextBox3.Text = TextBox3.Text & "2"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "2"
            End If
            textbox3Value = TextBox3.Text
        End If
        If (TextBox4b.Focused) Then
            TextBox4b.Text = TextBox4b.Text & "2"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "2"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If (TextBox5.Focused) Then
            TextBox5.Text = TextBox5.Text & "2"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "2"
            End If
            textbox5Value = TextBox5.Text
        End If
        If (TextBox6.Focused) Then
            TextBox6.Text = TextBox6.Text & "2"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "2"
            End If
            textbox6Value = TextBox6.Text
        End If
        If (TextBox7b.Focused) Then
            TextBox7b.Text = TextBox7b.Text & "2"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "2"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If (TextBox8.Focused) Then
            TextBox8.Text = TextBox8.Text & "2"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "2"
            End If
            textbox8Value = TextBox8.Text
        End If
        If (TextBox9.Focused) Then
            TextBox9.Text = TextBox9.Text & "2"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "2"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit key 3, same pattern; for example "5000" becomes "50003", which is over the limit, so
    ''' the field shows "3".
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0
        If (TextBox1.Focused) Then
            TextBox1.Text = TextBox1.Text & "3"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "3"
            End If
            textbox1Value = TextBox1.Text
        End If
        If (TextBox2.Focused) Then
            TextBox2.Text = TextBox2.Text & "3"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "3"
            End If
            textbox2Value = TextBox2.Text
        End If
        If (TextBox3.Focused) Then
            TextBox3.Text = TextBox3.Text & "3"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "3"
            End If
            textbox3Value = TextBox3.Text
        End If
        If (TextBox4b.Focused) Then
            TextBox4b.Text = TextBox4b.Text & "3"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "3"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If (TextBox5.Focused) Then
            TextBox5.Text = TextBox5.Text & "3"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "3"
            End If
            textbox5Value = TextBox5.Text
        End If
        If (TextBox6.Focused) Then
            TextBox6.Text = TextBox6.Text & "3"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "3"
            End If
            textbox6Value = TextBox6.Text
        End If
        If (TextBox7b.Focused) Then
            TextBox7b.Text = TextBox7b.Text & "3"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "3"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If (TextBox8.Focused) Then
            TextBox8.Text = TextBox8.Text & "3"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "3"
            End If
            textbox8Value = TextBox8.Text
        End If
        If (TextBox9.Focused) Then
            TextBox9.Text = TextBox9.Text & "3"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "3"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit key 4, same pattern; "250" becomes "2504", under 10000, and the mirror takes 2504.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0
        If (TextBox1.Focused) Then
            TextBox1.Text = TextBox1.Text & "4"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "4"
            End If
            textbox1Value = TextBox1.Text
        End If
        If (TextBox2.Focused) Then
            TextBox2.Text = TextBox2.Text & "4"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "4"
            End If
            textbox2Value = TextBox2.Text
        End If
        If (TextBox3.Focused) Then
            TextBox3.Text = TextBox3.Text & "4"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "4"
            End If
            textbox3Value = TextBox3.Text
        End If
        If (TextBox4b.Focused) Then
            TextBox4b.Text = TextBox4b.Text & "4"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "4"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If (TextBox5.Focused) Then
            TextBox5.Text = TextBox5.Text & "4"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "4"
            End If
            textbox5Value = TextBox5.Text
        End If
        If (TextBox6.Focused) Then
            TextBox6.Text = TextBox6.Text & "4"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "4"
            End If
            textbox6Value = TextBox6.Text
        End If
        If (TextBox7b.Focused) Then
            TextBox7b.Text = TextBox7b.Text & "4"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "4"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If (TextBox8.Focused) Then
            TextBox8.Text = TextBox8.Text & "4"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "4"
            End If
            textbox8Value = TextBox8.Text
        End If
        If (TextBox9.Focused) Then
            TextBox9.Text = TextBox9.Text & "4"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "4"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit key 5, same pattern, appending "5"; with an empty field the result is simply "5".
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0
        If (TextBox1.Focused) Then
            TextBox1.Text = TextBox1.Text & "5"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "5"
            End If
            textbox1Value = TextBox1.Text
        End If
        If (TextBox2.Focused) Then
            TextBox2.Text = TextBox2.Text & "5"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "5"
            End If
            textbox2Value = TextBox2.Text
        End If
        If (TextBox3.Focused) Then
            TextBox3.Text = TextBox3.Text & "5"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "5"
            End If
            textbox3Value = TextBox3.Text
        End If
        If (TextBox4b.Focused) Then
            TextBox4b.Text = TextBox4b.Text & "5"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "5"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If (TextBox5.Focused) Then
            TextBox5.Text = TextBox5.Text & "5"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "5"
            End If
            textbox5Value = TextBox5.Text
        End If
        If (TextBox6.Focused) Then
            TextBox6.Text = TextBox6.Text & "5"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "5"
            End If
            textbox6Value = TextBox6.Text
        End If
        If (TextBox7b.Focused) Then
            TextBox7b.Text = TextBox7b.Text & "5"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "5"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If (TextBox8.Focused) Then
            TextBox8.Text = TextBox8.Text & "5"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "5"
            End If
            textbox8Value = TextBox8.Text
        End If
        If (TextBox9.Focused) Then
            TextBox9.Text = TextBox9.Text & "5"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "5"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit key 6, same pattern; the press disarms the full clear even when no field is focused.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0
        If (TextBox1.Focused) Then
            TextBox1.Text = TextBox1.Text & "6"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "6"
            End If
            textbox1Value = TextBox1.Text
        End If
        If (TextBox2.Focused) Then
            TextBox2.Text = TextBox2.Text & "6"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "6"
            End If
            textbox2Value = TextBox2.Text
        End If
        If (TextBox3.Focused) Then
            TextBox3.Text = TextBox3.Text & "6"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "6"
            End If
            textbox3Value = TextBox3.Text
        End If
        If (TextBox4b.Focused) Then
            TextBox4b.Text = TextBox4b.Text & "6"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "6"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If (TextBox5.Focused) Then
            TextBox5.Text = TextBox5.Text & "6"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "6"
            End If
            textbox5Value = TextBox5.Text
        End If
        If (TextBox6.Focused) Then
            TextBox6.Text = TextBox6.Text & "6"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "6"
            End If
            textbox6Value = TextBox6.Text
        End If
        If (TextBox7b.Focused) Then
            TextBox7b.Text = TextBox7b.Text & "6"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "6"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If (TextBox8.Focused) Then
            TextBox8.Text = TextBox8.Text & "6"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "6"
            End If
            textbox8Value = TextBox8.Text
        End If
        If (TextBox9.Focused) Then
            TextBox9.Text = TextBox9.Text & "6"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "6"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit key 7, same pattern, appending "7"; a field pushed past 10000 restarts as "7".
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0
        If (TextBox1.Focused) Then
            TextBox1.Text = TextBox1.Text & "7"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "7"
            End If
            textbox1Value = TextBox1.Text
        End If
        If (TextBox2.Focused) Then
            TextBox2.Text = TextBox2.Text & "7"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "7"
            End If
            textbox2Value = TextBox2.Text
        End If
        If (TextBox3.Focused) Then
            TextBox3.Text = TextBox3.Text & "7"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "7"
            End If
            textbox3Value = TextBox3.Text
        End If
        If (TextBox4b.Focused) Then
            TextBox4b.Text = TextBox4b.Text & "7"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "7"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If (TextBox5.Focused) Then
            TextBox5.Text = TextBox5.Text & "7"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "7"
            End If
            textbox5Value = TextBox5.Text
        End If
        If (TextBox6.Focused) Then
            TextBox6.Text = TextBox6.Text & "7"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "7"
            End If
            textbox6Value = TextBox6.Text
        End If
        If (TextBox7b.Focused) Then
            TextBox7b.Text = TextBox7b.Text & "7"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "7"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If (TextBox8.Focused) Then
            TextBox8.Text = TextBox8.Text & "7"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "7"
            End If
            textbox8Value = TextBox8.Text
        End If
        If (TextBox9.Focused) Then
            TextBox9.Text = TextBox9.Text & "7"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "7"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit key 8, same pattern; "1000" becomes "10008", over 10000, so the field restarts as "8".
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0
        If (TextBox1.Focused) Then
            TextBox1.Text = TextBox1.Text & "8"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "8"
            End If
            textbox1Value = TextBox1.Text
        End If
        If (TextBox2.Focused) Then
            TextBox2.Text = TextBox2.Text & "8"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "8"
            End If
            textbox2Value = TextBox2.Text
        End If
        If (TextBox3.Focused) Then
            TextBox3.Text = TextBox3.Text & "8"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "8"
            End If
            textbox3Value = TextBox3.Text
        End If
        If (TextBox4b.Focused) Then
            TextBox4b.Text = TextBox4b.Text & "8"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "8"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If (TextBox5.Focused) Then
            TextBox5.Text = TextBox5.Text & "8"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "8"
            End If
            textbox5Value = TextBox5.Text
        End If
        If (TextBox6.Focused) Then
            TextBox6.Text = TextBox6.Text & "8"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "8"
            End If
            textbox6Value = TextBox6.Text
        End If
        If (TextBox7b.Focused) Then
            TextBox7b.Text = TextBox7b.Text & "8"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "8"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If (TextBox8.Focused) Then
            TextBox8.Text = TextBox8.Text & "8"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "8"
            End If
            textbox8Value = TextBox8.Text
        End If
        If (TextBox9.Focused) Then
            TextBox9.Text = TextBox9.Text & "8"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "8"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit key 9, same pattern, appending "9"; "1111" becomes "11119", over the limit, so the
    ''' field shows "9".
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0
        If (TextBox1.Focused) Then
            TextBox1.Text = TextBox1.Text & "9"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "9"
            End If
            textbox1Value = TextBox1.Text
        End If
        If (TextBox2.Focused) Then
            TextBox2.Text = TextBox2.Text & "9"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "9"
            End If
            textbox2Value = TextBox2.Text
        End If
        If (TextBox3.Focused) Then
            TextBox3.Text = TextBox3.Text & "9"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "9"
            End If
            textbox3Value = TextBox3.Text
        End If
        If (TextBox4b.Focused) Then
            TextBox4b.Text = TextBox4b.Text & "9"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "9"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If (TextBox5.Focused) Then
            TextBox5.Text = TextBox5.Text & "9"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "9"
            End If
            textbox5Value = TextBox5.Text
        End If
        If (TextBox6.Focused) Then
            TextBox6.Text = TextBox6.Text & "9"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "9"
            End If
            textbox6Value = TextBox6.Text
        End If
        If (TextBox7b.Focused) Then
            TextBox7b.Text = TextBox7b.Text & "9"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "9"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If (TextBox8.Focused) Then
            TextBox8.Text = TextBox8.Text & "9"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "9"
            End If
            textbox8Value = TextBox8.Text
        End If
        If (TextBox9.Focused) Then
            TextBox9.Text = TextBox9.Text & "9"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "9"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit key 0. Appending "0" passes 10000 only from a value above 1000: "1001" becomes "10010"
    ''' and the field restarts as "0", while "1000" becomes "10000", which equals the limit and is
    ''' kept.
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If (TextBox1.Focused) Then
            TextBox1.Text = TextBox1.Text & "0"
            If TextBox1.Text > 10000 Then
                ' Repeated presses on an empty field give "0", "00", "000"; the text grows while
                ' its value stays 0, so the limit is never reached that way.
                TextBox1.Text = "0"
            End If
            textbox1Value = TextBox1.Text
        End If
        If (TextBox2.Focused) Then
            TextBox2.Text = TextBox2.Text & "0"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "0"
            End If
            textbox2Value = TextBox2.Text
        End If
        If (TextBox3.Focused) Then
            TextBox3.Text = TextBox3.Text & "0"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "0"
            End If
            textbox3Value = TextBox3.Text
        End If
        If (TextBox4b.Focused) Then
            TextBox4b.Text = TextBox4b.Text & "0"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "0"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If (TextBox5.Focused) Then
            TextBox5.Text = TextBox5.Text & "0"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "0"
            End If
            textbox5Value = TextBox5.Text
        End If
        If (TextBox6.Focused) Then
            TextBox6.Text = TextBox6.Text & "0"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "0"
            End If
            textbox6Value = TextBox6.Text
        End If
        If (TextBox7b.Focused) Then
            TextBox7b.Text = TextBox7b.Text & "0"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "0"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If (TextBox8.Focused) Then
            TextBox8.Text = TextBox8.Text & "0"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "0"
            End If
            textbox8Value = TextBox8.Text
        End If
        If (TextBox9.Focused) Then
            TextBox9.Text = TextBox9.Text & "0"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "0"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Clear key. A first press empties the focused field and arms the full clear; a second press
    ''' with no digit press or focus change in between empties all nine fields.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        ' Full clear when armed. Focus then goes to TextBox1, and because Focus() acts at once,
        ' the TextBox1 check below runs in this same click, empties it again and sets clrcounter
        ' back to 1, so a further clear press empties the whole grid once more.
        If (clrcounter = 1) Then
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
            TextBox1.Focus()
        End If


        ' Single-field clear: empties whichever field is focused and arms the full clear for the
        ' next press. With no field focused nothing is emptied here and clrcounter is not changed
        ' by this part.
        If (TextBox1.Focused) Then
            TextBox1.Text = ""
            textbox1Value = 0
            clrcounter = 1
        End If
        If (TextBox2.Focused) Then
            TextBox2.Text = ""
            textbox2Value = 0
            clrcounter = 1
        End If
        If (TextBox3.Focused) Then
            TextBox3.Text = ""
            textbox3Value = 0
            clrcounter = 1
        End If
        If (TextBox4b.Focused) Then
            TextBox4b.Text = ""
            textbox4bValue = 0
            clrcounter = 1
        End If
        If (TextBox5.Focused) Then
            TextBox5.Text = ""
            textbox5Value = 0
            clrcounter = 1
        End If
        If (TextBox6.Focused) Then
            TextBox6.Text = ""
            textbox6Value = 0
            clrcounter = 1
        End If
        If (TextBox7b.Focused) Then
            TextBox7b.Text = ""
            textbox7bValue = 0
            clrcounter = 1
        End If
        If (TextBox8.Focused) Then
            TextBox8.Text = ""
            textbox8Value = 0
            clrcounter = 1
        End If
        If (TextBox9.Focused) Then
            TextBox9.Text = ""
            textbox9Value = 0
            clrcounter = 1
        End If
    End Sub

    ''' <summary>
    ''' Each field's GotFocus handler disarms the full clear, so after moving to another field, by
    ''' tapping it or with the next key, the clear key first empties only that field.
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
    Private Sub TextBox7b_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox7b.GotFocus
        clrcounter = 0
    End Sub
    Private Sub TextBox8_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox8.GotFocus
        clrcounter = 0
    End Sub
    Private Sub TextBox9_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox9.GotFocus
        clrcounter = 0
    End Sub

    ''' <summary>
    ''' Next key: moves focus one step along the grid, line by line, TextBox1, 2, 3, 4b, 5, 6, 7b,
    ''' 8, 9 and back to TextBox1. The new field's GotFocus handler also disarms the full clear.
    ''' With no field focused the click does nothing.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        Dim focusMoved As Integer = 0

        ' focusMoved allows only one move per click. Focus() takes effect at once, so without it each
        ' following If would see the newly focused field as Focused and move focus again.
        If TextBox1.Focused And focusMoved = 0 Then
            TextBox2.Focus()
            focusMoved = 1
        End If

        If TextBox2.Focused And focusMoved = 0 Then
            TextBox3.Focus()
            focusMoved = 1
        End If

        If TextBox3.Focused And focusMoved = 0 Then
            TextBox4b.Focus()
            focusMoved = 1
        End If

        If TextBox4b.Focused And focusMoved = 0 Then
            TextBox5.Focus()
            focusMoved = 1
        End If

        If TextBox5.Focused And focusMoved = 0 Then
            TextBox6.Focus()
            focusMoved = 1
        End If

        If TextBox6.Focused And focusMoved = 0 Then
            TextBox7b.Focus()
            focusMoved = 1
        End If

        If TextBox7b.Focused And focusMoved = 0 Then
            TextBox8.Focus()
            focusMoved = 1
        End If

        If TextBox8.Focused And focusMoved = 0 Then
            TextBox9.Focus()
            focusMoved = 1
        End If

        ' Wraps from the last field of the third line back to the first field of the first line.
        If TextBox9.Focused And focusMoved = 0 Then
            TextBox1.Focus()
            focusMoved = 1
        End If
    End Sub

    ''' <summary>
    ''' Save key: writes the grid as three workout_ppc rows, then asks whether more sets follow and
    ''' clears the grid either way; a No answer also hides the form.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        ' The guard spans the whole save, database work and closing prompt included; both the
        ' SqlCeException path and the normal end reset it.
        If savecounter = 0 Then
            savecounter = 1
            ' Blank fields are filled with 0 first; assigning the Integer 0 to Text stores "0".
            ' Without this the Integer conversions below would fail on an empty string, and
            ' autofill later shows these zeros as empty again.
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

            ' The mirrors are reloaded from Text because the text can change without them, for
            ' example after autofill, which sets only Text.
            textbox1Value = TextBox1.Text
            textbox2Value = TextBox2.Text
            textbox3Value = TextBox3.Text
            textbox4bValue = TextBox4b.Text
            textbox5Value = TextBox5.Text
            textbox6Value = TextBox6.Text
            textbox7bValue = TextBox7b.Text
            textbox8Value = TextBox8.Text
            textbox9Value = TextBox9.Text

            ' Grid line one becomes the first row, line two the second, line three the third. Each
            ' row's set number is whatever was entered in the set column, not a generated count.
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

            ' Today carries no time part, so every save on one day gets the same date. The lookup
            ' in autofill tells two sessions of the same day apart by exercise_id.
            workout_date = System.DateTime.Today

            ' Every row saved from this form carries this same user_name value.
            user_name = "xxx"
            ' This text must match the exercise value autofill queries with, character for
            ' character, or saved rows are not found. It is 31 characters long, within the 35
            ' given to the exercise parameter.
            thisexercise = "Reverse Dumbbell Lateral Raises"
            ' Declared outside the Try so that the Finally block can reach it.
            Dim cxn As SqlCeConnection = Nothing

            Try
                ' The same database file path that autofill reads from.
                cxn = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
                ' One connection serves all three commands; it is opened once, just before the
                ' first insert runs.
                Dim insCmd1 As SqlCeCommand = cxn.CreateCommand()
                Dim insCmd2 As SqlCeCommand = cxn.CreateCommand()
                Dim insCmd3 As SqlCeCommand = cxn.CreateCommand()

                ' SQL Server Compact binds ? markers by position, so the six parameters must be
                ' added in the order of the column list; the names are used only to set values
                ' below.
                insCmd1.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                insCmd1.Parameters.Add(New SqlCeParameter("user_name",
                                            SqlDbType.NChar, 30))
                insCmd1.Parameters.Add(New SqlCeParameter("date",
                                            SqlDbType.DateTime))
                insCmd1.Parameters.Add(New SqlCeParameter("exercise",
                                            SqlDbType.NChar, 35))
                insCmd1.Parameters.Add(New SqlCeParameter("set_number",
                                            SqlDbType.Int))
                insCmd1.Parameters.Add(New SqlCeParameter("weight",
                                            SqlDbType.Int))
                insCmd1.Parameters.Add(New SqlCeParameter("reps",
                                            SqlDbType.Int))

                insCmd1.Parameters("user_name").Value = user_name
                insCmd1.Parameters("date").Value = workout_date
                insCmd1.Parameters("exercise").Value = thisexercise
                insCmd1.Parameters("set_number").Value = exSet1
                insCmd1.Parameters("weight").Value = exWeight1
                insCmd1.Parameters("reps").Value = exReps1

                ' Opened only now and left open for the other two inserts. The three inserts run
                ' without a transaction, so a failure on the second or third leaves the rows
                ' already inserted in the table.
                cxn.Open()
                insCmd1.ExecuteNonQuery()


                ' Second line of the grid, built the same way from exSet2, exWeight2 and exReps2.
                insCmd2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                insCmd2.Parameters.Add(New SqlCeParameter("user_name",
                                            SqlDbType.NChar, 30))
                insCmd2.Parameters.Add(New SqlCeParameter("date",
                                            SqlDbType.DateTime))
                insCmd2.Parameters.Add(New SqlCeParameter("exercise",
                                            SqlDbType.NChar, 35))
                insCmd2.Parameters.Add(New SqlCeParameter("set_number",
                                            SqlDbType.Int))
                insCmd2.Parameters.Add(New SqlCeParameter("weight",
                                            SqlDbType.Int))
                insCmd2.Parameters.Add(New SqlCeParameter("reps",
                                            SqlDbType.Int))

                insCmd2.Parameters("user_name").Value = user_name
                insCmd2.Parameters("date").Value = workout_date
                insCmd2.Parameters("exercise").Value = thisexercise
                insCmd2.Parameters("set_number").Value = exSet2
                insCmd2.Parameters("weight").Value = exWeight2
                insCmd2.Parameters("reps").Value = exReps2
                insCmd2.ExecuteNonQuery()

                ' Third line. Inserted last, so autofill, which reads the newest row first, meets
                ' this row first and puts it back in the third line.
                insCmd3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                insCmd3.Parameters.Add(New SqlCeParameter("user_name",
                                            SqlDbType.NChar, 30))
                insCmd3.Parameters.Add(New SqlCeParameter("date",
                                            SqlDbType.DateTime))
                insCmd3.Parameters.Add(New SqlCeParameter("exercise",
                                            SqlDbType.NChar, 35))
                insCmd3.Parameters.Add(New SqlCeParameter("set_number",
                                            SqlDbType.Int))
                insCmd3.Parameters.Add(New SqlCeParameter("weight",
                                            SqlDbType.Int))
                insCmd3.Parameters.Add(New SqlCeParameter("reps",
                                            SqlDbType.Int))

                insCmd3.Parameters("user_name").Value = user_name
                insCmd3.Parameters("date").Value = workout_date
                insCmd3.Parameters("exercise").Value = thisexercise
                insCmd3.Parameters("set_number").Value = exSet3
                insCmd3.Parameters("weight").Value = exWeight3
                insCmd3.Parameters("reps").Value = exReps3
                insCmd3.ExecuteNonQuery()

            Catch ex As SqlCeException
                ' Shows the database's own error text after the exercise name.
                MsgBox("Your " & thisexercise & " sets could not be saved. " & ex.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                ' Re-enables the save key so the user can try again; the grid keeps its values,
                ' with blank fields now showing 0.
                savecounter = 0
                ' Exit Sub still runs the Finally block, so the connection is closed before the
                ' handler returns.
                Exit Sub
            Finally
                ' Closes the connection on both paths; if Open itself failed, the state is not
                ' Open and nothing is closed.
                If (cxn.State = ConnectionState.Open) Then
                    cxn.Close()
                End If
            End Try

            ' Yes/No prompt after a successful save. Both answers clear the grid and uncheck
            ' CheckBox1; they differ only in what follows.
            Dim NewEX As Microsoft.VisualBasic.MsgBoxResult
            NewEX = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")

            If NewEX = Global.Microsoft.VisualBasic.MsgBoxResult.Yes Then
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
                ' If the box was checked, unchecking it runs CheckBox1_CheckStateChanged with
                ' checkboxcounter at 1, which clears the grid again, focuses TextBox1 and sets the
                ' counter back to 0, so the next check autofills. If it was already unchecked, no
                ' event fires.
                CheckBox1.CheckState = CheckState.Unchecked
                ' Yes keeps the form in use for another round, starting at the first field.
                TextBox1.Focus()
            End If

            If NewEX = Global.Microsoft.VisualBasic.MsgBoxResult.No Then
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
                ' No hides the form without closing it; the form object stays alive with empty
                ' fields and an unchecked box.
                Me.Hide()
            End If
            ' Normal end of a save: the save key works again.
            savecounter = 0
        End If
    End Sub
    ''' <summary>
    ''' Alternates on each change of the box between loading the last save and clearing the grid,
    ''' following checkboxcounter rather than the box's checked state.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        If checkboxcounter = 0 Then
            ' The counter moves only after autofill returns, so if autofill throws, it stays 0 and
            ' the next change tries to load again.
            autofill()
            checkboxcounter = checkboxcounter + 1
        Else
            ' Second change: empties the grid and the mirrors and returns focus to TextBox1.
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
    ''' Loads the three lines of the last save for this exercise into the grid. Only Text is
    ''' set; the textboxNValue mirrors are left as they were.
    ''' </summary>
    Public Sub autofill()
        ' exercise_set counts rows read, starting at 1, so after the loop a value of 1 means no
        ' row matched. newest_date receives the date of the first row read.
        Dim exercise_set As Integer = 1
        Dim newest_date As Date
        ' The same exercise text that the save handler writes; the query matches on it.
        thisexercise = "Reverse Dumbbell Lateral Raises"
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

        Dim cxn As SqlCeConnection
        ' A separate connection opened for this read and closed once the rows are consumed.
        cxn = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        cxn.Open()
        ' Rows come newest date first, then newest row first, so the first three are the last
        ' save, third line first; blank sets come as (0, 0, 0). There is no user_name filter, so
        ' rows of every user are considered.
        Dim strSQL As String = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        strSQL = strSQL & "(exercise = ?"
        strSQL = strSQL & ")  ORDER BY date DESC,exercise_id DESC"
        Dim cxnINFO As New SqlCeCommand(strSQL, cxn)
        ' The single ? in the WHERE clause is bound by position to this parameter.
        cxnINFO.Parameters.Add(New SqlCeParameter("exercise", thisexercise))
        Dim dataread As SqlCeDataReader = cxnINFO.ExecuteReader()

        ' Only the first three rows of the newest date are kept. If that date has fewer than
        ' three, the remaining slots stay 0. The loop stops at the first row of an earlier date.
        While dataread.Read()
            ' AndAlso skips the date test for the first row, when newest_date has not yet been set
            ' from the data.
            If exercise_set > 1 AndAlso CDate(dataread.Item("date")) <> newest_date Then
                Exit While
            End If
            ' Reassigned on each pass, but after the first row it can only receive the same date,
            ' since any other date ends the loop above.
            newest_date = CDate(dataread.Item("date"))
            ' Slots fill in reverse: the first row read goes to line three, the second to line
            ' two, the third to line one. Example: a save of lines (1, 20, 10), (2, 25, 8), (3,
            ' 30, 6) returns the (3, 30, 6) row first, which lands in SET3, WEIGHT3 and REPS3, so
            ' each line comes back where it was saved. Rows past the third of the same day match
            ' no branch and are skipped.
            If exercise_set = 3 Then
                SET1 = CInt(dataread.Item("set_number"))
                WEIGHT1 = CInt(dataread.Item("weight"))
                REPS1 = CInt(dataread.Item("reps"))
            ElseIf exercise_set = 2 Then
                SET2 = CInt(dataread.Item("set_number"))
                WEIGHT2 = CInt(dataread.Item("weight"))
                REPS2 = CInt(dataread.Item("reps"))
            ElseIf exercise_set = 1 Then
                SET3 = CInt(dataread.Item("set_number"))
                WEIGHT3 = CInt(dataread.Item("weight"))
                REPS3 = CInt(dataread.Item("reps"))
            End If
            exercise_set = exercise_set + 1
        End While


        ' The reader is closed before its connection.
        dataread.Close()
        cxn.Close()

        ' The message appears only when no row was read. The fields are still written below.
        If (exercise_set = 1) Then
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
        End If

        ' Each slot is written, then blanked when it is 0, the value the save handler stores for
        ' an empty field. Example: a saved line (2, 0, 8) shows "2", empty, "8". A 0 the user
        ' actually entered is blanked the same way.
        TextBox1.Text = SET1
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
