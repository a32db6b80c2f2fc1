' Turns taps on picture boxes into a touch keypad for logging Lunges: nine text boxes form three
' rows of set number, weight and reps (TextBox1–3, TextBox4b–6, TextBox7b–9). Digit keys append to
' the focused box and mirror its value into an integer field, capped at 10000. Other keys clear
' boxes, move focus or save. Saving writes the three rows as three records into the workout_ppc
' table of a SQL Server Compact file and then clears the grid. Checking CheckBox1 calls autofill
' to reload the newest saved rows, and the next state change clears them; clrcounter, savecounter
' and checkboxcounter carry state between the handlers.
Imports System
Imports System.Data
Imports System.Data.SqlServerCe

Public Class Lunges_Sheet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Integer mirror of TextBox1's text, refreshed by every digit key and by the clear key. The
    ''' eight fields below mirror their own boxes the same way. The save key overwrites every mirror
    ''' from its box with CInt before reading it.
    ''' </summary>
    Private textbox1Value As Integer
    Private textbox2Value As Integer
    Private textbox3Value As Integer
    ''' <summary>
    ''' Mirror for TextBox4b, the set-number box of the second grid row, which the save key stores
    ''' as exSet2.
    ''' </summary>
    Private textbox4bValue As Integer
    Private textbox5Value As Integer
    Private textbox6Value As Integer
    ''' <summary>
    ''' Mirror for TextBox7b, the set-number box of the third grid row, which the save key stores as
    ''' exSet3.
    ''' </summary>
    Private textbox7bValue As Integer
    Private textbox8Value As Integer
    Private textbox9Value As Integer
    ''' <summary>
    ''' Arms the full clear. The clear key sets it to 1 after blanking the focused box, and a second
    ''' clear press while it is still 1 blanks all nine boxes. Every digit key and every box's
    ''' GotFocus handler put it back to 0, so only two clear presses in a row on the same box reach
    ''' the full clear.
    ''' </summary>
    Private clrcounter As Integer = 0
    ''' <summary>
    ''' Guard for the save key: the save work runs only while this is 0. It goes back to 0 both when
    ''' an insert fails and at the end of a completed save, so a failed save does not block the next
    ''' attempt.
    ''' </summary>
    Private savecounter As Integer = 0
    'Declare variables to hold the values retrieved from combos
    Dim user_name As String
    ''' <summary>
    ''' Set from DateTime.Today at save time, so every row saved on one day carries the same
    ''' midnight value. autofill relies on that exact equality to tell the newest day's rows apart
    ''' from older ones.
    ''' </summary>
    Dim workout_date As Date
    Dim thisexercise As String
    ''' <summary>
    ''' exSet1 through exReps3 hold the three rows copied from the box mirrors just before the
    ''' inserts: row 1 from TextBox1–3, row 2 from TextBox4b–6 and row 3 from TextBox7b–9.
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

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Opens a new WorkoutWizard form and keeps its reference in formTracker.frmWorkoutWizard. Any
    ''' instance already held there is closed before the new one replaces it. This sheet is not
    ''' hidden or closed here.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If (formTracker.frmWorkoutWizard Is Nothing) Then
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If
        ' Show runs in both branches, and it always acts on the instance that was just created.
        formTracker.frmWorkoutWizard.Show()
    End Sub

    Private Sub Lunges_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Entry starts in the first row's set box, so the first digit pressed lands in TextBox1.
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Digit key 1. It appends "1" to the focused box, then tests the number: anything above 10000
    ''' restarts the box at that single digit. For example, "2000" becomes "20001", which is over
    ''' the cap, so the box shows "1". The box's mirror is then refreshed with CInt. CDbl and CInt
    ''' read the whole text, so the box is expected to hold digits only.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' A digit press means the next clear press should act on the focused box only, not wipe
        ' the grid.
        clrcounter = 0
        ' Each box is tested on its own. Only one control holds focus at a time, so at most one
        ' block runs. If no box is focused, the key changes nothing except clrcounter.
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "1"
            ' The test runs after the append. If the box held at most 10000, the new text has at
            ' most six digits, which stays well inside Integer range for the CInt below.
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "1"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "1"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "1"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "1"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "1"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "1"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "1"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "1"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "1"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "1"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "1"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "1"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "1"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "1"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "1"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "1"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "1"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit key 2, with the same append, cap and mirror steps as key 1. "999" plus "2" is 9992,
    ''' which is under the cap, so it stays and the mirror becomes 9992. "5000" plus "2" is 50002,
    ''' so the box restarts at "2".
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "2"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "2"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "2"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "2"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "2"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "2"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "2"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "2"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "2"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "2"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "2"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "2"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "2"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "2"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "2"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "2"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "2"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "2"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit key 3, shaped like the other digit keys; only the appended and restart digit differ.
    ''' An empty box simply becomes "3", because "" plus "3" parses as 3.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "3"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "3"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "3"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "3"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "3"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "3"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "3"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "3"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "3"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "3"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "3"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "3"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "3"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "3"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "3"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "3"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "3"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "3"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit key 4. The restart keeps the pressed digit rather than blanking the box, so a tap that
    ''' would pass 10000 still begins a new number: "4321" plus "4" is 43214, which leaves "4".
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "4"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "4"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "4"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "4"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "4"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "4"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "4"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "4"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "4"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "4"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "4"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "4"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "4"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "4"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "4"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "4"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "4"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "4"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit key 5. The text is only compared and converted, never reformatted, so the box shows
    ''' exactly the digits pressed since its last clear or restart.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "5"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "5"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "5"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "5"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "5"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "5"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "5"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "5"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "5"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "5"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "5"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "5"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "5"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "5"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "5"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "5"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "5"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "5"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit key 6. The mirror is taken after the cap is applied, so box and mirror agree after
    ''' every press: "100" plus "6" gives 1006 in both.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "6"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "6"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "6"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "6"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "6"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "6"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "6"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "6"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "6"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "6"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "6"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "6"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "6"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "6"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "6"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "6"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "6"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "6"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit key 7. Leading zeros stay in the text but not in the mirror: a box holding "0" becomes
    ''' "07", which CDbl and CInt read as 7.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "7"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "7"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "7"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "7"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "7"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "7"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "7"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "7"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "7"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "7"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "7"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "7"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "7"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "7"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "7"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "7"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "7"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "7"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit key 8, with the same append, cap and mirror sequence as the other digit keys, each
    ''' guarded by its box's Focused test.
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "8"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "8"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "8"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "8"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "8"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "8"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "8"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "8"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "8"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "8"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "8"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "8"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "8"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "8"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "8"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "8"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "8"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "8"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Digit key 9. The largest value below the cap that it can produce is 9999, from "999". "9999"
    ''' plus "9" gives 99999, which restarts the box at "9".
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "9"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "9"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "9"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "9"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "9"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "9"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "9"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "9"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "9"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "9"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "9"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "9"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "9"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "9"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "9"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "9"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "9"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "9"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit key 0. The cap test is strictly greater than, so 10000 is the largest value a box can
    ''' reach through the keys. "1000" plus "0" gives 10000, which is kept. "10000" plus "0" gives
    ''' 100000, which restarts the box at "0".
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "0"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "0"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "0"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "0"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "0"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "0"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "0"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "0"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "0"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "0"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "0"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "0"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "0"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "0"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "0"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "0"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "0"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "0"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Clear key with two stages. The first press blanks the focused box, zeroes its mirror and
    ''' sets clrcounter to 1. A second press, before any digit key or focus change, finds clrcounter
    ''' at 1 and blanks all nine boxes and their mirrors.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        ' The full clear is tested before the single-box clear so that the second press reads the
        ' flag left by the first. In the reverse order, the first press would set the flag and
        ' then wipe the whole grid at once.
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
            ' Resetting and moving focus to TextBox1 returns the grid to its starting state. When
            ' TextBox1 takes focus, the single-box block below also runs for it and sets
            ' clrcounter back to 1, so another press wipes the grid again.
            clrcounter = 0
            TextBox1.Focus()

        End If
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
    ''' Each GotFocus handler disarms the full clear. A clear press on one box followed by a clear
    ''' press on another box therefore clears only the second box.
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
    ''' Advance key. It moves focus to the next box in grid order, TextBox1, 2, 3, 4b, 5, 6, 7b, 8,
    ''' 9, and wraps from TextBox9 back to TextBox1.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' advancecounter limits each press to one move. Without it, once TextBox1 hands focus to
        ' TextBox2, the next test would see TextBox2 focused and move again, cascading down the
        ' chain in a single press.
        Dim advancecounter As Integer = 0
        If TextBox1.Focused = True And advancecounter = 0 Then
            TextBox2.Focus()
            advancecounter = 1
        End If
        If TextBox2.Focused = True And advancecounter = 0 Then
            TextBox3.Focus()
            advancecounter = 1
        End If
        If TextBox3.Focused = True And advancecounter = 0 Then
            TextBox4b.Focus()
            advancecounter = 1
        End If
        If TextBox4b.Focused = True And advancecounter = 0 Then
            TextBox5.Focus()
            advancecounter = 1
        End If
        If TextBox5.Focused = True And advancecounter = 0 Then
            TextBox6.Focus()
            advancecounter = 1
        End If
        If TextBox6.Focused = True And advancecounter = 0 Then
            TextBox7b.Focus()
            advancecounter = 1
        End If
        If TextBox7b.Focused = True And advancecounter = 0 Then
            TextBox8.Focus()
            advancecounter = 1
        End If
        If TextBox8.Focused = True And advancecounter = 0 Then
            TextBox9.Focus()
            advancecounter = 1
        End If
        ' The wrap-around test comes last. A press on TextBox9 reaches it with advancecounter
        ' still 0 and returns to the first row. A move made earlier in the same press, such as
        ' TextBox8 to TextBox9, has already set the counter, so this test is skipped.
        If TextBox9.Focused = True And advancecounter = 0 Then
            TextBox1.Focus()
            advancecounter = 1
        End If

    End Sub

    ''' <summary>
    ''' Save key. Blank boxes become zero, every box is converted with CInt, and the three rows go
    ''' into workout_ppc as three separate inserts on one connection. Each insert uses the same user
    ''' name, today's date and the exercise name. After a completed save, Yes clears the grid for
    ''' more sets, and No clears it and hides the form.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        'This is my save button code
        'When save button is clicked we do the following
        If savecounter = 0 Then
            'Set = 0 for all empty set boxes
            If TextBox1.Text = "" Then
                ' Assigning the number 0 to Text stores the string "0", so a blank box is saved as
                ' 0. If the save then fails, these boxes keep showing 0.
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
            'Integerize all text box values
            textbox1Value = CInt(TextBox1.Text)
            ' CInt needs every box to hold a whole number here. The blank checks above ensure that
            ' no box is empty at this point.
            textbox2Value = CInt(TextBox2.Text)
            textbox3Value = CInt(TextBox3.Text)
            textbox4bValue = CInt(TextBox4b.Text)
            textbox5Value = CInt(TextBox5.Text)
            textbox6Value = CInt(TextBox6.Text)
            textbox7bValue = CInt(TextBox7b.Text)
            textbox8Value = CInt(TextBox8.Text)
            textbox9Value = CInt(TextBox9.Text)
            ' Set once the boxes are read and cleared at the end, so a save click arriving while
            ' this one is still running does nothing.
            savecounter = 1
            'Assign values of text boxes to the set variables. 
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
            'Now this is the code that saves all main and periodic indvidual set details to the db
            'Assign values to variables for later use
            workout_date = DateTime.Today
            ' Every row is saved under this fixed user name together with the exercise name.
            ' autofill later selects rows by exercise only.
            user_name = "xxx"
            thisexercise = "Lunges"
            'These are the variables used to access data
            Dim myConnection As SqlCeConnection = Nothing
            'Now connect to the db and perform the insert
            Try
                ' This is the same database file path that autofill opens.
                myConnection = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
                ' All three commands are created from this one connection, which opens once before
                ' the first insert and closes in the Finally block.
                Dim InsertCmd As SqlCeCommand = myConnection.CreateCommand
                Dim InsertCmd2 As SqlCeCommand = myConnection.CreateCommand
                Dim InsertCmd3 As SqlCeCommand = myConnection.CreateCommand
                ' SQL Server Compact binds ? placeholders by position, so the parameters must be
                ' added in the same order as the column list. Their names are used only to set
                ' their values below.
                InsertCmd.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                InsertCmd.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                InsertCmd.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                InsertCmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                InsertCmd.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                InsertCmd.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                InsertCmd.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                InsertCmd.Parameters("user_name").Value = user_name
                InsertCmd.Parameters("date").Value = workout_date
                InsertCmd.Parameters("exercise").Value = thisexercise
                InsertCmd.Parameters("set_number").Value = exSet1
                InsertCmd.Parameters("weight").Value = exWeight1
                InsertCmd.Parameters("reps").Value = exReps1
                ' The connection opens after the first command is built and before it executes;
                ' the second and third inserts then run on it while it stays open.
                myConnection.Open()
                ' Each insert takes effect on its own, with no transaction around the three. If
                ' the second or third insert fails, the rows already inserted remain in the table
                ' while the user is told the sets could not be saved.
                InsertCmd.ExecuteNonQuery()
                ' Second row, with the same statement and parameter layout, bound to exSet2,
                ' exWeight2 and exReps2.
                InsertCmd2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                InsertCmd2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                InsertCmd2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                InsertCmd2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                InsertCmd2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                InsertCmd2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                InsertCmd2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                InsertCmd2.Parameters("user_name").Value = user_name
                InsertCmd2.Parameters("date").Value = workout_date
                InsertCmd2.Parameters("exercise").Value = thisexercise
                InsertCmd2.Parameters("set_number").Value = exSet2
                InsertCmd2.Parameters("weight").Value = exWeight2
                InsertCmd2.Parameters("reps").Value = exReps2
                InsertCmd2.ExecuteNonQuery()
                ' Third row, from exSet3, exWeight3 and exReps3. The rows go in as 1, 2, 3.
                ' autofill reads them back in descending exercise_id order and fills grid row 3
                ' first.
                InsertCmd3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                InsertCmd3.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                InsertCmd3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                InsertCmd3.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                InsertCmd3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                InsertCmd3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                InsertCmd3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                InsertCmd3.Parameters("user_name").Value = user_name
                InsertCmd3.Parameters("date").Value = workout_date
                InsertCmd3.Parameters("exercise").Value = thisexercise
                InsertCmd3.Parameters("set_number").Value = exSet3
                InsertCmd3.Parameters("weight").Value = exWeight3
                InsertCmd3.Parameters("reps").Value = exReps3
                InsertCmd3.ExecuteNonQuery()
            Catch x As SqlCeException
                ' Only SqlCeException is caught. The message names the exercise, savecounter is
                ' released so the user can try again, and Exit Sub skips the confirmation and
                ' clearing below. The Finally block still runs.
                MsgBox("Your " & thisexercise & " sets could not be saved. " & x.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                savecounter = 0
                Exit Sub
            Finally
                ' Runs whether the inserts completed or failed. Close is called only when the
                ' connection reached the open state.
                If myConnection.State = ConnectionState.Open Then
                    myConnection.Close()
                End If
            End Try
            ' Reached only when all three inserts ran, so this message is shown only after all
            ' three rows were stored.
            Dim sessionselect As MsgBoxResult
            ' Both answers clear the boxes and mirrors and uncheck CheckBox1. They differ only in
            ' whether focus returns to the grid or the form is hidden.
            sessionselect = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")
            If sessionselect = vbYes Then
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
                ' Unchecking raises CheckStateChanged only if CheckBox1 was checked. In that case
                ' checkboxcounter is 1, so the handler blanks the grid again and resets the
                ' counter to 0, and the next check runs autofill.
                CheckBox1.CheckState = CheckState.Unchecked
                ' Focus goes back to the first row's set box, ready for the next three sets.
                TextBox1.Focus()
            End If
            If sessionselect = vbNo Then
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
                ' Hide only makes the form invisible. The instance and its fields stay alive, so
                ' the same sheet can be shown again.
                Hide()
            End If
            ' The guard is released after the dialog returns, so the next save press goes through.
            savecounter = 0
        End If
    End Sub

    ''' <summary>
    ''' Counts state changes of CheckBox1 rather than reading its checked state. It alternates
    ''' between 0 and 1, so the first change after a reset runs autofill and the next change clears
    ''' the grid.
    ''' </summary>
    Private checkboxcounter As Integer = 0
    ''' <summary>
    ''' Last-session values that autofill fills from the first three rows, last one first.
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
    ''' Runs on any state change of CheckBox1, including the unchecking done by the save key. With
    ''' checkboxcounter at 0 it loads the last session. Otherwise it blanks all nine boxes and
    ''' mirrors and returns focus to TextBox1.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        If checkboxcounter = 0 Then
            autofill()
            ' The counter is raised only after autofill returns. If autofill throws, the counter
            ' stays 0 and the next state change tries autofill again.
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
    ''' Reloads up to three stored sets of the newest date for Lunges into the grid.
    ''' </summary>
    Public Sub autofill()

        'Set occurrence counter
        Dim occur As Integer = 1
        ' occur numbers the rows read, starting at 1; if it is still 1 after the loop, no row
        ' matched. lastDate holds the first row's date and marks which rows belong to the newest
        ' day.
        Dim lastDate As Date
        'Set exercise
        thisexercise = "Lunges"
        ' Zeroing first means a grid row with no matching record stays blank, because zeros are
        ' shown as empty boxes at the end.
        SET1 = 0 : WEIGHT1 = 0 : REPS1 = 0
        SET2 = 0 : WEIGHT2 = 0 : REPS2 = 0
        SET3 = 0 : WEIGHT3 = 0 : REPS3 = 0
        'Clear Text Boxes
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""
        'Now the code that gets the last set of details for this exercise
        'These are the variables used to access data
        Dim myConnection As SqlCeConnection = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        'Now connect to the db and perform the select
        myConnection.Open()
        ' Within one date, the newest rows come first, so the last save's rows lead, third first.
        Dim lastSetRecord As String = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        ' The exercise name is passed as a parameter rather than joined into the SQL text. The
        ' statement returns every row for that exercise, newest date first.
        lastSetRecord = lastSetRecord & "(exercise = ?"
        lastSetRecord = lastSetRecord & ") " & " ORDER BY date DESC,exercise_id DESC"
        Dim command As SqlCeCommand = New SqlCeCommand(lastSetRecord, myConnection)
        command.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        command.Parameters("exercise").Value = thisexercise
        ' The reader and connection are closed after the loop. Nothing here catches exceptions, so
        ' an error while opening the file or reading passes up to the CheckStateChanged handler.
        Dim dataReader As SqlCeDataReader = command.ExecuteReader
        'Code to retrieve the last three sets for THIS EXERCISE
        Do While dataReader.Read
            ' Only the first three rows of the newest date are kept. A set saved blank is stored
            ' as 0, 0, 0 and read back into its own grid row, shown blank.
            If occur = 1 Then lastDate = dataReader("date")
            ' Stops at the first row with an older date, so rows from earlier days are never read.
            ' Within the newest date, rows after the third pass through the If chain without
            ' matching any branch.
            If dataReader("date") <> lastDate Then Exit Do
            ' The first row read fills grid row 3, and the third row read fills grid row 1.
            ' Example: one save stored sets with weights 40, 45 and 50 in that order. Read back in
            ' reverse insert order, the 50 row arrives as occur 1 into WEIGHT3, 45 as occur 2 into
            ' WEIGHT2, and 40 as occur 3 into WEIGHT1, which restores the saved layout.
            If occur = 3 Then
                SET1 = dataReader("set_number")
                WEIGHT1 = dataReader("weight")
                REPS1 = dataReader("reps")
            ElseIf occur = 2 Then
                SET2 = dataReader("set_number")
                WEIGHT2 = dataReader("weight")
                REPS2 = dataReader("reps")
            ElseIf occur = 1 Then
                SET3 = dataReader("set_number")
                WEIGHT3 = dataReader("weight")
                REPS3 = dataReader("reps")
            End If
            occur = occur + 1
        Loop
        dataReader.Close()
        myConnection.Close()
        ' occur still at 1 means the loop body never ran, so no Lunges rows exist. The grid is
        ' then filled from the zeroed fields and stays blank.
        If occur = 1 Then
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
        End If
        ' Assigning an Integer to Text converts it to its decimal string, and 0 is then shown as
        ' an empty box, so missing rows and zero entries look the same. The box mirrors are not
        ' touched here.
        TextBox1.Text = SET1
        If CDbl(TextBox1.Text) = 0 Then
            TextBox1.Text = ""
        End If
        TextBox2.Text = WEIGHT1
        If CDbl(TextBox2.Text) = 0 Then
            TextBox2.Text = ""
        End If
        TextBox3.Text = REPS1
        If CDbl(TextBox3.Text) = 0 Then
            TextBox3.Text = ""
        End If
        ' Grid row 2 is filled the same way, from SET2, WEIGHT2 and REPS2.
        TextBox4b.Text = SET2
        If CDbl(TextBox4b.Text) = 0 Then
            TextBox4b.Text = ""
        End If
        TextBox5.Text = WEIGHT2
        If CDbl(TextBox5.Text) = 0 Then
            TextBox5.Text = ""
        End If
        TextBox6.Text = REPS2
        If CDbl(TextBox6.Text) = 0 Then
            TextBox6.Text = ""
        End If
        ' Grid row 3 comes from SET3, WEIGHT3 and REPS3, which hold the first row the query
        ' returned.
        TextBox7b.Text = SET3
        If CDbl(TextBox7b.Text) = 0 Then
            TextBox7b.Text = ""
        End If
        TextBox8.Text = WEIGHT3
        If CDbl(TextBox8.Text) = 0 Then
            TextBox8.Text = ""
        End If
        TextBox9.Text = REPS3
        If CDbl(TextBox9.Text) = 0 Then
            TextBox9.Text = ""
        End If
    End Sub
End Class
