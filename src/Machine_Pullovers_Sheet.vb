' Runs a number-pad entry sheet for one exercise. Nine text boxes hold the set number, weight and
' reps for three sets: TextBox1–3, TextBox4b–6 and TextBox7b–9. Ten digit images fill them, and
' there is also a clear image, a next-box image and a save image. Digit handlers append to
' whichever box has focus and mirror its number into a matching integer field; the clear image
' uses clrCounter to tell a first press (one box) from a second (all boxes), and each box's
' GotFocus resets that counter. Saving writes three rows to the workout_ppc table of a SQL Server
' Compact database, then asks whether more sets follow and either clears the sheet or hides the
' form. CheckBox1 alternates between loading the last saved sets for this exercise from the same
' table and clearing the boxes.
Option Explicit On
Imports System
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.SqlServerCe

Partial Public Class Machine_Pullovers_Sheet
    Inherits System.Windows.Forms.Form

    'Form variable declarations
    Dim textbox1Value, textbox2Value, textbox3Value, textbox4bValue, textbox5Value As Integer
    ''' <summary>
    ''' Integer mirrors of the nine boxes, updated by each digit press and reset to 0 by each clear;
    ''' autofill writes box text without touching them, and the save handler re-reads all nine from
    ''' the text before use.
    ''' </summary>
    Dim textbox6Value, textbox7bValue, textbox8Value, textbox9Value As Integer
    ''' <summary>
    ''' Clear-key state: 1 means the last clear press emptied a single box and nothing has happened
    ''' since, so the next press empties all nine; digit presses and a box gaining focus set it back
    ''' to 0.
    ''' </summary>
    Dim clrCounter As Integer = 0
    ''' <summary>
    ''' Set to 1 while the save handler is working, so a save click arriving meanwhile does nothing;
    ''' it goes back to 0 after a reported database failure or after the follow-up question is
    ''' answered.
    ''' </summary>
    Dim saveCounter As Integer = 0
    Dim user_name As String
    ''' <summary>
    ''' Set to DateTime.Today at save time, so it has no time of day and two saves on the same day
    ''' store an identical date value.
    ''' </summary>
    Dim workout_date As Date
    ''' <summary>
    ''' Exercise name bound to each saved row and shown in the save messages; the save handler and
    ''' autofill both assign it the same text before use.
    ''' </summary>
    Dim thisexercise As String
    ''' <summary>
    ''' Values bound to the three inserts: set 1 from TextBox1–3, set 2 from TextBox4b–6, set 3 from
    ''' TextBox7b–9.
    ''' </summary>
    Dim exSet1, exWeight1, exReps1 As Integer
    Dim exSet2, exWeight2, exReps2 As Integer
    Dim exSet3, exWeight3, exReps3 As Integer
    ''' <summary>
    ''' Chooses what the next CheckBox1 state change does: 0 runs autofill, 1 clears the boxes. It
    ''' counts changes rather than reading the check state, so it stays in step with the box only
    ''' while each change reaches the handler in turn.
    ''' </summary>
    Dim checkboxcounter As Integer = 0

    'Autofill Variables
    Dim SET1, WEIGHT1, REPS1 As Integer
    ''' <summary>
    ''' Set only by autofill, which resets them to 0 first, so a slot the query does not reach
    ''' stays 0.
    ''' </summary>
    Dim SET2, WEIGHT2, REPS2 As Integer
    ''' <summary>
    ''' Slot 3 takes the first row autofill reads, slot 2 the second and slot 1 (SET1 to REPS1) the
    ''' third; the same reset-to-zero rule applies here.
    ''' </summary>
    Dim SET3, WEIGHT3, REPS3 As Integer

    ''' <summary>
    ''' Builds the controls through the designer method; focus is placed afterwards by the Load
    ''' handler.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Entry point that runs a message loop with a new sheet as the main form, so closing that form
    ''' ends the loop.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New Machine_Pullovers_Sheet())
    End Sub

    ''' <summary>
    ''' Opens a fresh WorkoutWizard from the menu, replacing whatever instance
    ''' formTracker.frmWorkoutWizard held, so after this handler that field points only at the newly
    ''' shown window.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles MenuItem1.Click
        If formTracker.frmWorkoutWizard Is Nothing Then
            ' Create a new form.
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        Else
            ' The old window is closed before its reference is overwritten; otherwise it would
            ' stay open with nothing here able to reach it.
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub

    ''' <summary>
    ''' Starts with TextBox1 focused because each keypad handler acts only on the focused box; with
    ''' no box focused, a digit press changes nothing but clrCounter.
    ''' </summary>
    Private Sub Machine_Pullovers_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Digit 1 key: appends "1" to the focused box and copies the resulting number into its integer
    ''' field. Each box is tested separately, but only one control can hold focus, so at most one
    ''' block runs. An empty box becomes "1". A value that would pass 10000 restarts at the pressed
    ''' digit: "1000" becomes "10001", which exceeds 10000 and is replaced by "1", while "999"
    ''' becomes "9999" and stays.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' A digit press cancels a pending full clear, so the next clear press empties only the
        ' focused box.
        clrCounter = 0
        If TextBox1.Focused Then
            TextBox1.Text &= "1"
            ' The text is converted to a number for this test; 10000 itself is not greater than
            ' 10000, so the largest value a box keeps is 10000.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If
            ' Keeps the integer mirror equal to the number now shown, including after a restart to
            ' the single digit.
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused Then
            TextBox2.Text &= "1"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "1"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused Then
            TextBox3.Text &= "1"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "1"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text &= "1"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "1"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused Then
            TextBox5.Text &= "1"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "1"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused Then
            TextBox6.Text &= "1"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "1"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text &= "1"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "1"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused Then
            TextBox8.Text &= "1"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "1"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused Then
            TextBox9.Text &= "1"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "1"
            End If
            textbox9Value = TextBox9.Text
        End If

    End Sub

    ''' <summary>
    ''' Digit 2 key with the same steps as digit 1: "5000" becomes "50002", which passes 10000 and
    ''' restarts as "2"; "500" becomes "5002" and is kept.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrCounter = 0
        If TextBox1.Focused Then
            TextBox1.Text &= "2"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "2"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused Then
            TextBox2.Text &= "2"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "2"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused Then
            TextBox3.Text &= "2"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "2"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text &= "2"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "2"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused Then
            TextBox5.Text &= "2"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "2"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused Then
            TextBox6.Text &= "2"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "2"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text &= "2"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "2"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused Then
            TextBox8.Text &= "2"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "2"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused Then
            TextBox9.Text &= "2"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "2"
            End If
            textbox9Value = TextBox9.Text
        End If

    End Sub

    ''' <summary>
    ''' Digit 3 key, same steps with "3": a box showing "20" becomes "203"; one showing "2000" would
    ''' reach "20003" and restart as "3".
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrCounter = 0
        If TextBox1.Focused Then
            TextBox1.Text &= "3"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "3"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused Then
            TextBox2.Text &= "3"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "3"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused Then
            TextBox3.Text &= "3"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "3"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text &= "3"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "3"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused Then
            TextBox5.Text &= "3"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "3"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused Then
            TextBox6.Text &= "3"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "3"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text &= "3"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "3"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused Then
            TextBox8.Text &= "3"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "3"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused Then
            TextBox9.Text &= "3"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "3"
            End If
            textbox9Value = TextBox9.Text
        End If

    End Sub

    ''' <summary>
    ''' Digit 4 key, same steps with "4": appending to "1234" gives "12344", over the limit, so the
    ''' box shows "4".
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrCounter = 0
        If TextBox1.Focused Then
            TextBox1.Text &= "4"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "4"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused Then
            TextBox2.Text &= "4"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "4"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused Then
            TextBox3.Text &= "4"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "4"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text &= "4"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "4"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused Then
            TextBox5.Text &= "4"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "4"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused Then
            TextBox6.Text &= "4"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "4"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text &= "4"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "4"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused Then
            TextBox8.Text &= "4"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "4"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused Then
            TextBox9.Text &= "4"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "4"
            End If
            textbox9Value = TextBox9.Text
        End If

    End Sub

    ''' <summary>
    ''' Digit 5 key, same steps with "5": "100" becomes "1005" and its integer field becomes 1005.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrCounter = 0
        If TextBox1.Focused Then
            TextBox1.Text &= "5"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "5"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused Then
            TextBox2.Text &= "5"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "5"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused Then
            TextBox3.Text &= "5"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "5"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text &= "5"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "5"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused Then
            TextBox5.Text &= "5"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "5"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused Then
            TextBox6.Text &= "5"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "5"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text &= "5"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "5"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused Then
            TextBox8.Text &= "5"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "5"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused Then
            TextBox9.Text &= "5"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "5"
            End If
            textbox9Value = TextBox9.Text
        End If

    End Sub

    ''' <summary>
    ''' Digit 6 key, same steps with "6": an empty box becomes "6", and "9999" would become "99996"
    ''' and restart as "6".
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrCounter = 0
        If TextBox1.Focused Then
            TextBox1.Text &= "6"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "6"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused Then
            TextBox2.Text &= "6"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "6"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused Then
            TextBox3.Text &= "6"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "6"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text &= "6"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "6"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused Then
            TextBox5.Text &= "6"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "6"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused Then
            TextBox6.Text &= "6"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "6"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text &= "6"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "6"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused Then
            TextBox8.Text &= "6"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "6"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused Then
            TextBox9.Text &= "6"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "6"
            End If
            textbox9Value = TextBox9.Text
        End If

    End Sub

    ''' <summary>
    ''' Digit 7 key, same steps with "7": "45" becomes "457" and stays under the limit.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrCounter = 0
        If TextBox1.Focused Then
            TextBox1.Text &= "7"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "7"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused Then
            TextBox2.Text &= "7"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "7"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused Then
            TextBox3.Text &= "7"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "7"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text &= "7"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "7"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused Then
            TextBox5.Text &= "7"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "7"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused Then
            TextBox6.Text &= "7"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "7"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text &= "7"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "7"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused Then
            TextBox8.Text &= "7"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "7"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused Then
            TextBox9.Text &= "7"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "7"
            End If
            textbox9Value = TextBox9.Text
        End If

    End Sub

    ''' <summary>
    ''' Digit 8 key, same steps with "8": "3000" becomes "30008" and restarts as "8".
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrCounter = 0
        If TextBox1.Focused Then
            TextBox1.Text &= "8"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "8"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused Then
            TextBox2.Text &= "8"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "8"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused Then
            TextBox3.Text &= "8"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "8"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text &= "8"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "8"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused Then
            TextBox5.Text &= "8"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "8"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused Then
            TextBox6.Text &= "8"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "8"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text &= "8"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "8"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused Then
            TextBox8.Text &= "8"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "8"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused Then
            TextBox9.Text &= "8"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "8"
            End If
            textbox9Value = TextBox9.Text
        End If

    End Sub

    ''' <summary>
    ''' Digit 9 key, same steps with "9": "999" becomes "9999", still below 10000, so it is kept.
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrCounter = 0
        If TextBox1.Focused Then
            TextBox1.Text &= "9"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "9"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused Then
            TextBox2.Text &= "9"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "9"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused Then
            TextBox3.Text &= "9"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "9"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text &= "9"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "9"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused Then
            TextBox5.Text &= "9"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "9"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused Then
            TextBox6.Text &= "9"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "9"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text &= "9"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "9"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused Then
            TextBox8.Text &= "9"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "9"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused Then
            TextBox9.Text &= "9"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "9"
            End If
            textbox9Value = TextBox9.Text
        End If

    End Sub

    ''' <summary>
    ''' Digit 0 key, same steps with "0", which multiplies the shown value by ten: "1000" becomes
    ''' "10000" and is kept, "2000" becomes "20000" and restarts as "0", and an empty box becomes
    ''' "0".
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrCounter = 0
        If TextBox1.Focused Then
            TextBox1.Text &= "0"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "0"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused Then
            TextBox2.Text &= "0"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "0"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused Then
            TextBox3.Text &= "0"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "0"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text &= "0"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "0"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused Then
            TextBox5.Text &= "0"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "0"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused Then
            TextBox6.Text &= "0"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "0"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text &= "0"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "0"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused Then
            TextBox8.Text &= "0"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "0"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused Then
            TextBox9.Text &= "0"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "0"
            End If
            textbox9Value = TextBox9.Text
        End If

    End Sub

    ''' <summary>
    ''' Clear key in two stages: a press empties the focused box and sets clrCounter to 1; a second
    ''' press with no digit entry or focus change in between finds clrCounter at 1, empties all nine
    ''' boxes, zeroes their integer fields and focuses TextBox1.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        ' This full clear runs before the single-box step below; once TextBox1.Focus takes effect,
        ' that step sees TextBox1 focused and sets clrCounter back to 1, so a further press
        ' repeats the full clear.
        If clrCounter = 1 Then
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
            clrCounter = 0
            TextBox1.Focus()
        End If
        ' Empties only the focused box and arms the full clear for the next press; if no box is
        ' focused, a first press changes nothing.
        If TextBox1.Focused Then
            TextBox1.Text = ""
            textbox1Value = 0
            clrCounter = 1
        End If
        If TextBox2.Focused Then
            TextBox2.Text = ""
            textbox2Value = 0
            clrCounter = 1
        End If
        If TextBox3.Focused Then
            TextBox3.Text = ""
            textbox3Value = 0
            clrCounter = 1
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = ""
            textbox4bValue = 0
            clrCounter = 1
        End If
        If TextBox5.Focused Then
            TextBox5.Text = ""
            textbox5Value = 0
            clrCounter = 1
        End If
        If TextBox6.Focused Then
            TextBox6.Text = ""
            textbox6Value = 0
            clrCounter = 1
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = ""
            textbox7bValue = 0
            clrCounter = 1
        End If
        If TextBox8.Focused Then
            TextBox8.Text = ""
            textbox8Value = 0
            clrCounter = 1
        End If
        If TextBox9.Focused Then
            TextBox9.Text = ""
            textbox9Value = 0
            clrCounter = 1
        End If

    End Sub

    ''' <summary>
    ''' Focus moving into a box disarms a pending full clear, so a clear in one box followed by a
    ''' clear press in another box empties just that other box; the same holds for each of the nine
    ''' handlers below.
    ''' </summary>
    Private Sub TextBox1_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        clrCounter = 0
    End Sub
    Private Sub TextBox2_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus
        clrCounter = 0
    End Sub
    Private Sub TextBox3_focued(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.GotFocus
        clrCounter = 0
    End Sub
    Private Sub TextBox4b_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4b.GotFocus
        clrCounter = 0
    End Sub
    Private Sub TextBox5_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.GotFocus
        clrCounter = 0
    End Sub
    Private Sub TextBox6_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox6.GotFocus
        clrCounter = 0
    End Sub
    Private Sub TextBox7b_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox7b.GotFocus
        clrCounter = 0
    End Sub
    Private Sub TextBox8_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox8.GotFocus
        clrCounter = 0
    End Sub
    Private Sub TextBox9_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox9.GotFocus
        clrCounter = 0
    End Sub
    ''' <summary>
    ''' Next key: moves focus one box forward in the order TextBox1, 2, 3, 4b, 5, 6, 7b, 8, 9,
    ''' wrapping from TextBox9 back to TextBox1.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' Stops the chain after one move: without it, focusing TextBox2 in the first test would
        ' make the second test see TextBox2 focused and move on to TextBox3, and so on down the
        ' list.
        Dim checkfocus As Integer = 0

        If (TextBox1.Focused And checkfocus = 0) Then
            TextBox2.Focus()
            checkfocus = 1
        End If
        If (TextBox2.Focused And checkfocus = 0) Then
            TextBox3.Focus()
            checkfocus = 1
        End If
        If (TextBox3.Focused And checkfocus = 0) Then
            TextBox4b.Focus()
            checkfocus = 1
        End If
        If (TextBox4b.Focused And checkfocus = 0) Then
            TextBox5.Focus()
            checkfocus = 1
        End If
        If (TextBox5.Focused And checkfocus = 0) Then
            TextBox6.Focus()
            checkfocus = 1
        End If
        If (TextBox6.Focused And checkfocus = 0) Then
            TextBox7b.Focus()
            checkfocus = 1
        End If
        If (TextBox7b.Focused And checkfocus = 0) Then
            TextBox8.Focus()
            checkfocus = 1
        End If
        If (TextBox8.Focused And checkfocus = 0) Then
            TextBox9.Focus()
            checkfocus = 1
        End If
        ' Wrap step; because checkfocus is already 1 after an earlier move, it runs only when
        ' TextBox9 held focus at the start of the click.
        If (TextBox9.Focused And checkfocus = 0) Then
            TextBox1.Focus()
            checkfocus = 1
        End If
    End Sub

    ''' <summary>
    ''' Save key: turns blank boxes into 0, reads the nine numbers, inserts one row per set into
    ''' workout_ppc dated today, then asks whether more sets follow and clears the sheet for either
    ''' answer.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        Dim ans As MsgBoxResult
        ' Ignores the press while a save is in progress; both the database-failure branch and the
        ' normal end of this block set saveCounter back to 0.
        If saveCounter = 0 Then
            saveCounter = 1

            ' Blank boxes become "0" on screen as well as in the saved row, so a set left empty is
            ' still inserted as a row of zeros; if the save then fails, the boxes go on showing
            ' those zeros.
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

            ' Re-reads each box rather than relying on the integer fields, because autofill sets
            ' box text without updating them.
            textbox1Value = TextBox1.Text
            textbox2Value = TextBox2.Text
            textbox3Value = TextBox3.Text
            textbox4bValue = TextBox4b.Text
            textbox5Value = TextBox5.Text
            textbox6Value = TextBox6.Text
            textbox7bValue = TextBox7b.Text
            textbox8Value = TextBox8.Text
            textbox9Value = TextBox9.Text

            'begin Database connection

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

            ' No time part, so rows from separate saves on the same day carry equal dates, which
            ' autofill uses to group them.
            workout_date = DateTime.Today

            ' Fixed values written to each row; autofill looks rows up by the exercise value
            ' alone, so this text has to match the string autofill searches for.
            user_name = "xxx"
            thisexercise = "Machine Pullovers" 'set variable "exercise" = this form's name

            ' Declared outside the Try so the Finally block can reach it.
            Dim conn As SqlCeConnection
            conn = Nothing

            'To prevent exceptions from terminating page operations, place the database connection and  
            'data operations in a Try...Catch block. 
            Try
                'Create the connection to the database. 
                conn = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")

                'Initialize three insert commands
                Dim icmd1 As SqlCeCommand = conn.CreateCommand()
                ' Each set has its own command on the one connection, and nothing groups them in a
                ' transaction, so a failure on set 2 or 3 leaves the rows already inserted in the
                ' table.
                Dim icmd2 As SqlCeCommand = conn.CreateCommand()
                Dim icmd3 As SqlCeCommand = conn.CreateCommand()


                'enter exercise-set #1 info in the database...

                icmd1.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                ' The statement uses positional ? markers, so parameters bind in the order they
                ' are added, which must follow the column list; the names only serve to set the
                ' values below. Sizes 30 and 35 set the parameter lengths for the user and
                ' exercise text.
                icmd1.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                icmd1.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                icmd1.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                icmd1.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                icmd1.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                icmd1.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                ' Create and execute an INSERT SQL statement.
                icmd1.Parameters("user_name").Value = user_name
                icmd1.Parameters("date").Value = workout_date
                icmd1.Parameters("exercise").Value = thisexercise
                icmd1.Parameters("set_number").Value = exSet1
                icmd1.Parameters("weight").Value = exWeight1
                icmd1.Parameters("reps").Value = exReps1

                ' The connection is opened once, just before the first insert; the second and
                ' third commands run on it while it stays open.
                conn.Open()
                icmd1.ExecuteNonQuery()

                'enter exercise-set #2 info in the database...

                icmd2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                icmd2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                icmd2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                icmd2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                icmd2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                icmd2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                icmd2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                ' Create and execute an INSERT SQL statement.
                icmd2.Parameters("user_name").Value = user_name
                icmd2.Parameters("date").Value = workout_date
                icmd2.Parameters("exercise").Value = thisexercise
                ' Set 2 values from TextBox4b, TextBox5 and TextBox6, inserted as the middle row
                ' of this save.
                icmd2.Parameters("set_number").Value = exSet2
                icmd2.Parameters("weight").Value = exWeight2
                icmd2.Parameters("reps").Value = exReps2

                icmd2.ExecuteNonQuery()

                'enter exercise-set #3 info in the database...

                icmd3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                icmd3.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                icmd3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                icmd3.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                icmd3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                icmd3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                icmd3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                ' Create and execute an INSERT SQL statement.
                icmd3.Parameters("user_name").Value = user_name
                icmd3.Parameters("date").Value = workout_date
                icmd3.Parameters("exercise").Value = thisexercise
                ' Set 3 values from TextBox7b, TextBox8 and TextBox9; this row is inserted last,
                ' so autofill reads it first and puts it back into these same boxes.
                icmd3.Parameters("set_number").Value = exSet3
                icmd3.Parameters("weight").Value = exWeight3
                icmd3.Parameters("reps").Value = exReps3

                icmd3.ExecuteNonQuery()


            Catch ex As SqlCeException
                'Exception happened during execution. 
                'To display a useful message to the page user, an application can parse the 
                'SqlCeException object.
                MsgBox("Your " + thisexercise + " sets could not be saved. " + ex.Message, vbOKOnly, "Workout Wizard")
                ' Reopens the save key for another attempt; Exit Sub skips the question below, but
                ' the Finally block still runs and closes the connection.
                saveCounter = 0
                Exit Sub
            Finally
                'Release resources.
                If conn.State = ConnectionState.Open Then
                    ' The state is checked because the connection is opened only partway through
                    ' the Try and may not be open when the Finally block runs.
                    conn.Close()
                End If

            End Try

            ' A SqlCeException stops the remaining inserts and is reported above, so this message
            ' appears only after a successful save. Style 4 gives Yes and No buttons.
            ans = MsgBox("Your " + thisexercise + " sets have been saved. Will you be adding more sets for this exercise?", 4, "Workout Wizard")

            ' 6 is the Yes result: clears the sheet for another round of sets and keeps the form
            ' open. Unchecking CheckBox1 raises its CheckStateChanged handler only if it was
            ' checked; that handler then clears the boxes again and sets checkboxcounter to 0,
            ' keeping the counter in step with the box.
            If ans = 6 Then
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
                'reset checkbox
                CheckBox1.CheckState = CheckState.Unchecked
                TextBox1.Focus()
            End If

            ' 7 is the No result: clears and unchecks the same way, then hides the form; hiding
            ' keeps the instance and its fields, so a later Show on it finds empty boxes.
            If ans = 7 Then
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
                'reset checkbox
                CheckBox1.CheckState = CheckState.Unchecked
                Me.Hide()
            End If
            ' Reached after either answer, reopening the save key for the next save.
            saveCounter = 0
        End If

    End Sub

    ''' <summary>
    ''' Alternates on each check-state change. For example, checking the box runs autofill and moves
    ''' the counter to 1; unchecking it empties the nine boxes and their integer fields and moves
    ''' the counter back to 0.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        If checkboxcounter = 0 Then
            ' autofill runs before the counter moves, so if it throws, the counter stays 0 and the
            ' next change tries autofill again.
            autofill()
            checkboxcounter += 1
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
    ''' Fills the nine boxes from the last three rows of the newest date stored for this exercise,
    ''' showing zeros as blanks.
    ''' </summary>
    Sub autofill()
        ' Position of the current row among the newest date's rows, starting at 1; it picks the
        ' slot to fill, and if it is still 1 after the loop, no row matched.
        Dim ecounter As Integer = 1
        Dim lastDate As Date
        Dim db_command As String
        Dim myCommand As SqlCeCommand
        Dim myReader As SqlCeDataReader
        Dim myConn As SqlCeConnection

        ' Must equal the exercise text the save handler stores, since the query matches on it
        ' exactly.
        thisexercise = "Machine Pullovers"
        ' Zeroing first means a slot with no matching row prints as 0 and is then blanked at the
        ' end.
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

        ' Opened without a Try, so an error opening the database or running the query passes to
        ' the check-box handler, leaving the boxes empty because they were cleared above.
        myConn = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        myConn.Open()

        ' Rows come newest date first and newest row first within a date, so the last save leads,
        ' its third line first. Only the newest date fills slots; if it has fewer than three
        ' rows, the remaining slots stay 0. Zero rows saved for blank sets are read too.
        db_command = "SELECT" + " " + "date,set_number,weight,reps" + " " + "FROM workout_ppc WHERE "
        'exercise
        db_command &= "(exercise = ?"
        db_command &= ")" + " " + " ORDER BY date DESC,exercise_id DESC"


        myCommand = New SqlCeCommand(db_command, myConn)
        ' Bound to the single ? marker; its type is taken from the string value.
        myCommand.Parameters.Add(New SqlCeParameter("exercise", thisexercise))

        myReader = myCommand.ExecuteReader()

        'Read function returns 1 row from the result-table

        While myReader.Read()
            ' The first row fixes the date to match; lastDate is assigned only here, so later rows
            ' are all compared with the newest date.
            If ecounter = 1 Then lastDate = myReader("date")
            ' The first row with a different date ends the loop; rows are sorted by date, so no
            ' later row can belong to the newest date.
            If myReader("date") <> lastDate Then Exit While
            ' Slots fill in reverse: row 1 goes to slot 3, row 2 to slot 2 and row 3 to slot 1.
            ' For example, a save inserting sets 1, 2, 3 as rows 40, 41, 42 is read back as 42,
            ' 41, 40, so 42 (set 3) lands in TextBox7b to TextBox9. Rows 4 and later on the same
            ' date come from an earlier save that day and fill no slot.
            If ecounter = 3 Then
                SET1 = CInt(myReader("set_number"))
                WEIGHT1 = CInt(myReader("weight"))
                REPS1 = CInt(myReader("reps"))

            ElseIf ecounter = 2 Then
                SET2 = CInt(myReader("set_number"))
                WEIGHT2 = CInt(myReader("weight"))
                REPS2 = CInt(myReader("reps"))

            ElseIf ecounter = 1 Then
                SET3 = CInt(myReader("set_number"))
                WEIGHT3 = CInt(myReader("weight"))
                REPS3 = CInt(myReader("reps"))

            End If
            ' Counts each row of the newest date, including fourth and later rows that fill no
            ' slot.
            ecounter += 1
        End While

        ' The reader is closed before its connection; the slot fields already hold everything the
        ' boxes need.
        myReader.Close()
        myConn.Close()

        ' ecounter is still 1 when nothing was found.
        If ecounter = 1 Then
            MsgBox("Sorry, There are no entries to display for this exercise.", vbOKOnly, "Workout Wizard")
        End If

        'delete any zeros for sets 1-3...
        TextBox1.Text = CStr(SET1)
        ' The text is compared as a number, so "0" matches and the box is shown blank; a set saved
        ' from blank boxes therefore comes back blank.
        If TextBox1.Text = 0 Then
            TextBox1.Text = ""
        End If

        TextBox2.Text = CStr(WEIGHT1)
        If TextBox2.Text = 0 Then
            TextBox2.Text = ""
        End If

        TextBox3.Text = CStr(REPS1)
        If TextBox3.Text = 0 Then
            TextBox3.Text = ""
        End If

        ' Slot 2 goes into TextBox4b to TextBox6 with the same zero blanking.
        TextBox4b.Text = CStr(SET2)
        If TextBox4b.Text = 0 Then
            TextBox4b.Text = ""
        End If

        TextBox5.Text = CStr(WEIGHT2)
        If TextBox5.Text = 0 Then
            TextBox5.Text = ""
        End If

        TextBox6.Text = CStr(REPS2)
        If TextBox6.Text = 0 Then
            TextBox6.Text = ""
        End If

        ' Slot 3, from the most recently inserted row, goes into TextBox7b to TextBox9.
        TextBox7b.Text = CStr(SET3)
        If TextBox7b.Text = 0 Then
            TextBox7b.Text = ""
        End If

        TextBox8.Text = CStr(WEIGHT3)
        If TextBox8.Text = 0 Then
            TextBox8.Text = ""
        End If

        ' After these writes the sheet can be saved as it stands: the save handler reads these
        ' boxes, turns blanks into 0 and stores the loaded values as new rows dated today.
        TextBox9.Text = CStr(REPS3)
        If TextBox9.Text = 0 Then
            TextBox9.Text = ""
        End If

    End Sub
End Class
