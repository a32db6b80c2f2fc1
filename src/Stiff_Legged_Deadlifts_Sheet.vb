' Runs a data-entry sheet for one exercise: nine text boxes form three lines of set number, weight
' and reps, filled by tapping picture boxes that act as a numeric keypad. Each digit handler
' appends to whichever box has focus and mirrors the text into a matching Integer field. A clear
' key, a next-field key and the GotFocus handlers share clrcounter to tell a single clear from a
' clear-all. The save key writes the three lines as three rows of the workout_ppc table in a SQL
' Server Compact database under a fixed exercise name, then empties the sheet and either keeps or
' hides the form. A change of CheckBox1 calls autofill, which reads the rows of the newest saved
' date for this exercise back into the boxes, and the next change empties them again.
Imports System.Data.Common
Imports System.Data.SqlServerCe  ' We are using SQLCE now
Imports System.Windows.Forms.Control

''' <summary>
''' All sheet state lives in instance fields, so each new instance starts with every counter and
''' stored value at 0.
''' </summary>
Public Class Stiff_Legged_Deadlifts_Sheet

    ' External Form Creation
    Public Shared Sub Main()
        Application.Run(New Stiff_Legged_Deadlifts_Sheet())
    End Sub 'Main

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub 'New

    ''' <summary>
    ''' Integer copies of the nine boxes, kept in step by the keypad, clear and save handlers. Boxes
    ''' 1, 2 and 3 hold set, weight and reps of the first line, 4b, 5 and 6 the second, and 7b, 8
    ''' and 9 the third, as the save handler maps them.
    ''' </summary>
    Dim textbox1Value, textbox2Value, textbox3Value As Integer
    Dim textbox4bValue, textbox5Value, textbox6Value As Integer
    Dim textbox7bValue, textbox8Value, textbox9Value As Integer
    ''' <summary>
    ''' 1 only right after the clear key emptied the focused box; any digit key or any box gaining
    ''' focus sets it back to 0, so only a second clear in a row empties all nine boxes.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' Guards the save handler: it is 1 while a save is running, and a save click seen while it is
    ''' 1 does nothing.
    ''' </summary>
    Dim savecounter As Integer = 0
    ''' <summary>
    ''' These three go into every inserted row; the save handler sets them just before building its
    ''' commands, and autofill also sets thisexercise for its query.
    ''' </summary>
    Dim user_name As String
    Dim workout_date As Date
    Dim thisexercise As String
    ''' <summary>
    ''' Per-line set, weight and reps bound to the three insert commands, copied from the textbox
    ''' fields.
    ''' </summary>
    Dim exSet1, exWeight1, exReps1 As Integer
    Dim exSet2, exWeight2, exReps2 As Integer
    Dim exSet3, exWeight3, exReps3 As Integer
    ''' <summary>
    ''' Counts CheckBox1 check-state changes as a toggle: 0 means the next change runs autofill, 1
    ''' means the next change empties the boxes. It follows the events, not the box's actual
    ''' CheckState.
    ''' </summary>
    Dim checkboxcounter As Integer = 0
    ''' <summary>
    ''' These hold the three lines of the last save read by autofill; each call resets them to 0.
    ''' </summary>
    Dim SET1, WEIGHT1, REPS1 As Integer
    Dim SET2, WEIGHT2, REPS2 As Integer
    Dim SET3, WEIGHT3, REPS3 As Integer

    ''' <summary>
    ''' Keeps one wizard form in formTracker.frmWorkoutWizard: any instance already held there is
    ''' closed before a new one takes its place, and the new one is shown.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If (formTracker.frmWorkoutWizard Is Nothing) Then
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        End If
        ' Display the new form.
        formTracker.frmWorkoutWizard.Show()
    End Sub

    Private Sub Stiff_Legged_Deadlifts_Sheet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Gives TextBox1 focus at load so keypad taps have a target; with no box focused, every
        ' check in the digit handlers fails and taps change nothing.
        TextBox1.Focus()

        'TextBox of Sheet loads automatically upon  entry
    End Sub

    'This is a subroutine triggered by the pb click event.

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

        ' Digit key 1. Resetting clrcounter first means a clear that follows any digit empties
        ' only the focused box. The nine checks below are independent, but only the box that has
        ' focus matches, so one box gets the digit.
        clrcounter = 0

        If TextBox1.Focused Then

            ' Both sides are strings, so this concatenates rather than adds: "12" becomes "121",
            ' and an empty box becomes "1".
            TextBox1.Text = TextBox1.Text + "1"

            ' The text is converted to a number for this test, capping entries at 10000. For
            ' example, "1000" becomes "10001", which is over the cap, so the box restarts with
            ' just this digit, "1".
            If TextBox1.Text > 10000 Then

                TextBox1.Text = "1"

            End If

            ' Mirrors the box into its Integer field through implicit string-to-Integer
            ' conversion, so the field matches what the keypad just put in the box.
            textbox1Value = TextBox1.Text

        End If

        If TextBox2.Focused Then

            TextBox2.Text = TextBox2.Text + "1"

            If TextBox2.Text > 10000 Then

                TextBox2.Text = "1"

            End If

            textbox2Value = TextBox2.Text

        End If

        If TextBox3.Focused Then

            TextBox3.Text = TextBox3.Text + "1"

            If TextBox3.Text > 10000 Then

                TextBox3.Text = "1"

            End If

            textbox3Value = TextBox3.Text

        End If

        If TextBox4b.Focused Then

            TextBox4b.Text = TextBox4b.Text + "1"

            If TextBox4b.Text > 10000 Then

                TextBox4b.Text = "1"

            End If

            textbox4bValue = TextBox4b.Text

        End If

        If TextBox5.Focused Then

            TextBox5.Text = TextBox5.Text + "1"

            If TextBox5.Text > 10000 Then

                TextBox5.Text = "1"

            End If

            textbox5Value = TextBox5.Text

        End If

        If TextBox6.Focused Then

            TextBox6.Text = TextBox6.Text + "1"

            If TextBox6.Text > 10000 Then

                TextBox6.Text = "1"

            End If

            textbox6Value = TextBox6.Text

        End If

        If TextBox7b.Focused Then

            TextBox7b.Text = TextBox7b.Text + "1"

            If TextBox7b.Text > 10000 Then

                TextBox7b.Text = "1"

            End If

            textbox7bValue = TextBox7b.Text

        End If

        If TextBox8.Focused Then

            TextBox8.Text = TextBox8.Text + "1"

            If TextBox8.Text > 10000 Then

                TextBox8.Text = "1"

            End If

            textbox8Value = TextBox8.Text

        End If

        If TextBox9.Focused Then

            TextBox9.Text = TextBox9.Text + "1"

            If TextBox9.Text > 10000 Then

                TextBox9.Text = "1"

            End If

            textbox9Value = TextBox9.Text

        End If


    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click

        ' Digit key 2, same append, cap and mirror steps as key 1 with "2": "5000" becomes
        ' "50002", over 10000, so the box restarts at "2".
        clrcounter = 0

        If TextBox1.Focused Then

            TextBox1.Text = TextBox1.Text + "2"

            If TextBox1.Text > 10000 Then

                TextBox1.Text = "2"

            End If

            textbox1Value = TextBox1.Text

        End If

        If TextBox2.Focused Then

            TextBox2.Text = TextBox2.Text + "2"

            If TextBox2.Text > 10000 Then

                TextBox2.Text = "2"

            End If

            textbox2Value = TextBox2.Text

        End If

        If TextBox3.Focused Then

            TextBox3.Text = TextBox3.Text + "2"

            If TextBox3.Text > 10000 Then

                TextBox3.Text = "2"

            End If

            textbox3Value = TextBox3.Text

        End If

        If TextBox4b.Focused Then

            TextBox4b.Text = TextBox4b.Text + "2"

            If TextBox4b.Text > 10000 Then

                TextBox4b.Text = "2"

            End If

            textbox4bValue = TextBox4b.Text

        End If

        If TextBox5.Focused Then

            TextBox5.Text = TextBox5.Text + "2"

            If TextBox5.Text > 10000 Then

                TextBox5.Text = "2"

            End If

            textbox5Value = TextBox5.Text

        End If

        If TextBox6.Focused Then

            TextBox6.Text = TextBox6.Text + "2"

            If TextBox6.Text > 10000 Then

                TextBox6.Text = "2"

            End If

            textbox6Value = TextBox6.Text

        End If

        If TextBox7b.Focused Then

            TextBox7b.Text = TextBox7b.Text + "2"

            If TextBox7b.Text > 10000 Then

                TextBox7b.Text = "2"

            End If

            textbox7bValue = TextBox7b.Text

        End If

        If TextBox8.Focused Then

            TextBox8.Text = TextBox8.Text + "2"

            If TextBox8.Text > 10000 Then

                TextBox8.Text = "2"

            End If

            textbox8Value = TextBox8.Text

        End If

        If TextBox9.Focused Then

            TextBox9.Text = TextBox9.Text + "2"

            If TextBox9.Text > 10000 Then

                TextBox9.Text = "2"

            End If

            textbox9Value = TextBox9.Text

        End If


    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click

        ' Digit key 3, same steps as key 1 with "3": "999" becomes "9993", under the cap, so it
        ' stays as typed.
        clrcounter = 0

        If TextBox1.Focused Then

            TextBox1.Text = TextBox1.Text + "3"

            If TextBox1.Text > 10000 Then

                TextBox1.Text = "3"

            End If

            textbox1Value = TextBox1.Text

        End If

        If TextBox2.Focused Then

            TextBox2.Text = TextBox2.Text + "3"

            If TextBox2.Text > 10000 Then

                TextBox2.Text = "3"

            End If

            textbox2Value = TextBox2.Text

        End If

        If TextBox3.Focused Then

            TextBox3.Text = TextBox3.Text + "3"

            If TextBox3.Text > 10000 Then

                TextBox3.Text = "3"

            End If

            textbox3Value = TextBox3.Text

        End If

        If TextBox4b.Focused Then

            TextBox4b.Text = TextBox4b.Text + "3"

            If TextBox4b.Text > 10000 Then

                TextBox4b.Text = "3"

            End If

            textbox4bValue = TextBox4b.Text

        End If

        If TextBox5.Focused Then

            TextBox5.Text = TextBox5.Text + "3"

            If TextBox5.Text > 10000 Then

                TextBox5.Text = "3"

            End If

            textbox5Value = TextBox5.Text

        End If

        If TextBox6.Focused Then

            TextBox6.Text = TextBox6.Text + "3"

            If TextBox6.Text > 10000 Then

                TextBox6.Text = "3"

            End If

            textbox6Value = TextBox6.Text

        End If

        If TextBox7b.Focused Then

            TextBox7b.Text = TextBox7b.Text + "3"

            If TextBox7b.Text > 10000 Then

                TextBox7b.Text = "3"

            End If

            textbox7bValue = TextBox7b.Text

        End If

        If TextBox8.Focused Then

            TextBox8.Text = TextBox8.Text + "3"

            If TextBox8.Text > 10000 Then

                TextBox8.Text = "3"

            End If

            textbox8Value = TextBox8.Text

        End If

        If TextBox9.Focused Then

            TextBox9.Text = TextBox9.Text + "3"

            If TextBox9.Text > 10000 Then

                TextBox9.Text = "3"

            End If

            textbox9Value = TextBox9.Text

        End If


    End Sub

    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click

        ' Digit key 4, same append, cap and mirror steps as key 1 with "4".
        clrcounter = 0

        If TextBox1.Focused Then

            TextBox1.Text = TextBox1.Text + "4"

            If TextBox1.Text > 10000 Then

                TextBox1.Text = "4"

            End If

            textbox1Value = TextBox1.Text

        End If

        If TextBox2.Focused Then

            TextBox2.Text = TextBox2.Text + "4"

            If TextBox2.Text > 10000 Then

                TextBox2.Text = "4"

            End If

            textbox2Value = TextBox2.Text

        End If

        If TextBox3.Focused Then

            TextBox3.Text = TextBox3.Text + "4"

            If TextBox3.Text > 10000 Then

                TextBox3.Text = "4"

            End If

            textbox3Value = TextBox3.Text

        End If

        If TextBox4b.Focused Then

            TextBox4b.Text = TextBox4b.Text + "4"

            If TextBox4b.Text > 10000 Then

                TextBox4b.Text = "4"

            End If

            textbox4bValue = TextBox4b.Text

        End If

        If TextBox5.Focused Then

            TextBox5.Text = TextBox5.Text + "4"

            If TextBox5.Text > 10000 Then

                TextBox5.Text = "4"

            End If

            textbox5Value = TextBox5.Text

        End If

        If TextBox6.Focused Then

            TextBox6.Text = TextBox6.Text + "4"

            If TextBox6.Text > 10000 Then

                TextBox6.Text = "4"

            End If

            textbox6Value = TextBox6.Text

        End If

        If TextBox7b.Focused Then

            TextBox7b.Text = TextBox7b.Text + "4"

            If TextBox7b.Text > 10000 Then

                TextBox7b.Text = "4"

            End If

            textbox7bValue = TextBox7b.Text

        End If

        If TextBox8.Focused Then

            TextBox8.Text = TextBox8.Text + "4"

            If TextBox8.Text > 10000 Then

                TextBox8.Text = "4"

            End If

            textbox8Value = TextBox8.Text

        End If

        If TextBox9.Focused Then

            TextBox9.Text = TextBox9.Text + "4"

            If TextBox9.Text > 10000 Then

                TextBox9.Text = "4"

            End If

            textbox9Value = TextBox9.Text

        End If


    End Sub

    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click

        ' Digit key 5, same steps as key 1 with "5": "2000" becomes "20005" and the box restarts
        ' at "5".
        clrcounter = 0

        If TextBox1.Focused Then

            TextBox1.Text = TextBox1.Text + "5"

            If TextBox1.Text > 10000 Then

                TextBox1.Text = "5"

            End If

            textbox1Value = TextBox1.Text

        End If

        If TextBox2.Focused Then

            TextBox2.Text = TextBox2.Text + "5"

            If TextBox2.Text > 10000 Then

                TextBox2.Text = "5"

            End If

            textbox2Value = TextBox2.Text

        End If

        If TextBox3.Focused Then

            TextBox3.Text = TextBox3.Text + "5"

            If TextBox3.Text > 10000 Then

                TextBox3.Text = "5"

            End If

            textbox3Value = TextBox3.Text

        End If

        If TextBox4b.Focused Then

            TextBox4b.Text = TextBox4b.Text + "5"

            If TextBox4b.Text > 10000 Then

                TextBox4b.Text = "5"

            End If

            textbox4bValue = TextBox4b.Text

        End If

        If TextBox5.Focused Then

            TextBox5.Text = TextBox5.Text + "5"

            If TextBox5.Text > 10000 Then

                TextBox5.Text = "5"

            End If

            textbox5Value = TextBox5.Text

        End If

        If TextBox6.Focused Then

            TextBox6.Text = TextBox6.Text + "5"

            If TextBox6.Text > 10000 Then

                TextBox6.Text = "5"

            End If

            textbox6Value = TextBox6.Text

        End If

        If TextBox7b.Focused Then

            TextBox7b.Text = TextBox7b.Text + "5"

            If TextBox7b.Text > 10000 Then

                TextBox7b.Text = "5"

            End If

            textbox7bValue = TextBox7b.Text

        End If

        If TextBox8.Focused Then

            TextBox8.Text = TextBox8.Text + "5"

            If TextBox8.Text > 10000 Then

                TextBox8.Text = "5"

            End If

            textbox8Value = TextBox8.Text

        End If

        If TextBox9.Focused Then

            TextBox9.Text = TextBox9.Text + "5"

            If TextBox9.Text > 10000 Then

                TextBox9.Text = "5"

            End If

            textbox9Value = TextBox9.Text

        End If


    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click

        ' Digit key 6, same append, cap and mirror steps as key 1 with "6".
        clrcounter = 0

        If TextBox1.Focused Then

            TextBox1.Text = TextBox1.Text + "6"

            If TextBox1.Text > 10000 Then

                TextBox1.Text = "6"

            End If

            textbox1Value = TextBox1.Text

        End If

        If TextBox2.Focused Then

            TextBox2.Text = TextBox2.Text + "6"

            If TextBox2.Text > 10000 Then

                TextBox2.Text = "6"

            End If

            textbox2Value = TextBox2.Text

        End If

        If TextBox3.Focused Then

            TextBox3.Text = TextBox3.Text + "6"

            If TextBox3.Text > 10000 Then

                TextBox3.Text = "6"

            End If

            textbox3Value = TextBox3.Text

        End If

        If TextBox4b.Focused Then

            TextBox4b.Text = TextBox4b.Text + "6"

            If TextBox4b.Text > 10000 Then

                TextBox4b.Text = "6"

            End If

            textbox4bValue = TextBox4b.Text

        End If

        If TextBox5.Focused Then

            TextBox5.Text = TextBox5.Text + "6"

            If TextBox5.Text > 10000 Then

                TextBox5.Text = "6"

            End If

            textbox5Value = TextBox5.Text

        End If

        If TextBox6.Focused Then

            TextBox6.Text = TextBox6.Text + "6"

            If TextBox6.Text > 10000 Then

                TextBox6.Text = "6"

            End If

            textbox6Value = TextBox6.Text

        End If

        If TextBox7b.Focused Then

            TextBox7b.Text = TextBox7b.Text + "6"

            If TextBox7b.Text > 10000 Then

                TextBox7b.Text = "6"

            End If

            textbox7bValue = TextBox7b.Text

        End If

        If TextBox8.Focused Then

            TextBox8.Text = TextBox8.Text + "6"

            If TextBox8.Text > 10000 Then

                TextBox8.Text = "6"

            End If

            textbox8Value = TextBox8.Text

        End If

        If TextBox9.Focused Then

            TextBox9.Text = TextBox9.Text + "6"

            If TextBox9.Text > 10000 Then

                TextBox9.Text = "6"

            End If

            textbox9Value = TextBox9.Text

        End If


    End Sub

    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click

        ' Digit key 7, same append, cap and mirror steps as key 1 with "7".
        clrcounter = 0

        If TextBox1.Focused Then

            TextBox1.Text = TextBox1.Text + "7"

            If TextBox1.Text > 10000 Then

                TextBox1.Text = "7"

            End If

            textbox1Value = TextBox1.Text

        End If

        If TextBox2.Focused Then

            TextBox2.Text = TextBox2.Text + "7"

            If TextBox2.Text > 10000 Then

                TextBox2.Text = "7"

            End If

            textbox2Value = TextBox2.Text

        End If

        If TextBox3.Focused Then

            TextBox3.Text = TextBox3.Text + "7"

            If TextBox3.Text > 10000 Then

                TextBox3.Text = "7"

            End If

            textbox3Value = TextBox3.Text

        End If

        If TextBox4b.Focused Then

            TextBox4b.Text = TextBox4b.Text + "7"

            If TextBox4b.Text > 10000 Then

                TextBox4b.Text = "7"

            End If

            textbox4bValue = TextBox4b.Text

        End If

        If TextBox5.Focused Then

            TextBox5.Text = TextBox5.Text + "7"

            If TextBox5.Text > 10000 Then

                TextBox5.Text = "7"

            End If

            textbox5Value = TextBox5.Text

        End If

        If TextBox6.Focused Then

            TextBox6.Text = TextBox6.Text + "7"

            If TextBox6.Text > 10000 Then

                TextBox6.Text = "7"

            End If

            textbox6Value = TextBox6.Text

        End If

        If TextBox7b.Focused Then

            TextBox7b.Text = TextBox7b.Text + "7"

            If TextBox7b.Text > 10000 Then

                TextBox7b.Text = "7"

            End If

            textbox7bValue = TextBox7b.Text

        End If

        If TextBox8.Focused Then

            TextBox8.Text = TextBox8.Text + "7"

            If TextBox8.Text > 10000 Then

                TextBox8.Text = "7"

            End If

            textbox8Value = TextBox8.Text

        End If

        If TextBox9.Focused Then

            TextBox9.Text = TextBox9.Text + "7"

            If TextBox9.Text > 10000 Then

                TextBox9.Text = "7"

            End If

            textbox9Value = TextBox9.Text

        End If


    End Sub

    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click

        ' Digit key 8, same append, cap and mirror steps as key 1 with "8".
        clrcounter = 0

        If TextBox1.Focused Then

            TextBox1.Text = TextBox1.Text + "8"

            If TextBox1.Text > 10000 Then

                TextBox1.Text = "8"

            End If

            textbox1Value = TextBox1.Text

        End If

        If TextBox2.Focused Then

            TextBox2.Text = TextBox2.Text + "8"

            If TextBox2.Text > 10000 Then

                TextBox2.Text = "8"

            End If

            textbox2Value = TextBox2.Text

        End If

        If TextBox3.Focused Then

            TextBox3.Text = TextBox3.Text + "8"

            If TextBox3.Text > 10000 Then

                TextBox3.Text = "8"

            End If

            textbox3Value = TextBox3.Text

        End If

        If TextBox4b.Focused Then

            TextBox4b.Text = TextBox4b.Text + "8"

            If TextBox4b.Text > 10000 Then

                TextBox4b.Text = "8"

            End If

            textbox4bValue = TextBox4b.Text

        End If

        If TextBox5.Focused Then

            TextBox5.Text = TextBox5.Text + "8"

            If TextBox5.Text > 10000 Then

                TextBox5.Text = "8"

            End If

            textbox5Value = TextBox5.Text

        End If

        If TextBox6.Focused Then

            TextBox6.Text = TextBox6.Text + "8"

            If TextBox6.Text > 10000 Then

                TextBox6.Text = "8"

            End If

            textbox6Value = TextBox6.Text

        End If

        If TextBox7b.Focused Then

            TextBox7b.Text = TextBox7b.Text + "8"

            If TextBox7b.Text > 10000 Then

                TextBox7b.Text = "8"

            End If

            textbox7bValue = TextBox7b.Text

        End If

        If TextBox8.Focused Then

            TextBox8.Text = TextBox8.Text + "8"

            If TextBox8.Text > 10000 Then

                TextBox8.Text = "8"

            End If

            textbox8Value = TextBox8.Text

        End If

        If TextBox9.Focused Then

            TextBox9.Text = TextBox9.Text + "8"

            If TextBox9.Text > 10000 Then

                TextBox9.Text = "8"

            End If

            textbox9Value = TextBox9.Text

        End If


    End Sub

    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click

        ' Digit key 9, same steps as key 1 with "9": "999" becomes "9999" and stays, while "1000"
        ' becomes "10009" and restarts at "9".
        clrcounter = 0

        If TextBox1.Focused Then

            TextBox1.Text = TextBox1.Text + "9"

            If TextBox1.Text > 10000 Then

                TextBox1.Text = "9"

            End If

            textbox1Value = TextBox1.Text

        End If

        If TextBox2.Focused Then

            TextBox2.Text = TextBox2.Text + "9"

            If TextBox2.Text > 10000 Then

                TextBox2.Text = "9"

            End If

            textbox2Value = TextBox2.Text

        End If

        If TextBox3.Focused Then

            TextBox3.Text = TextBox3.Text + "9"

            If TextBox3.Text > 10000 Then

                TextBox3.Text = "9"

            End If

            textbox3Value = TextBox3.Text

        End If

        If TextBox4b.Focused Then

            TextBox4b.Text = TextBox4b.Text + "9"

            If TextBox4b.Text > 10000 Then

                TextBox4b.Text = "9"

            End If

            textbox4bValue = TextBox4b.Text

        End If

        If TextBox5.Focused Then

            TextBox5.Text = TextBox5.Text + "9"

            If TextBox5.Text > 10000 Then

                TextBox5.Text = "9"

            End If

            textbox5Value = TextBox5.Text

        End If

        If TextBox6.Focused Then

            TextBox6.Text = TextBox6.Text + "9"

            If TextBox6.Text > 10000 Then

                TextBox6.Text = "9"

            End If

            textbox6Value = TextBox6.Text

        End If

        If TextBox7b.Focused Then

            TextBox7b.Text = TextBox7b.Text + "9"

            If TextBox7b.Text > 10000 Then

                TextBox7b.Text = "9"

            End If

            textbox7bValue = TextBox7b.Text

        End If

        If TextBox8.Focused Then

            TextBox8.Text = TextBox8.Text + "9"

            If TextBox8.Text > 10000 Then

                TextBox8.Text = "9"

            End If

            textbox8Value = TextBox8.Text

        End If

        If TextBox9.Focused Then

            TextBox9.Text = TextBox9.Text + "9"

            If TextBox9.Text > 10000 Then

                TextBox9.Text = "9"

            End If

            textbox9Value = TextBox9.Text

        End If


    End Sub

    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click

        ' Digit key 0. The cap test is strictly greater than, so "1000" becomes "10000" and stays;
        ' one more 0 gives "100000" and the box restarts at "0".
        clrcounter = 0

        If TextBox1.Focused Then

            TextBox1.Text = TextBox1.Text + "0"

            If TextBox1.Text > 10000 Then

                TextBox1.Text = "0"

            End If

            textbox1Value = TextBox1.Text

        End If

        If TextBox2.Focused Then

            TextBox2.Text = TextBox2.Text + "0"

            If TextBox2.Text > 10000 Then

                TextBox2.Text = "0"

            End If

            textbox2Value = TextBox2.Text

        End If

        If TextBox3.Focused Then

            TextBox3.Text = TextBox3.Text + "0"

            If TextBox3.Text > 10000 Then

                TextBox3.Text = "0"

            End If

            textbox3Value = TextBox3.Text

        End If

        If TextBox4b.Focused Then

            TextBox4b.Text = TextBox4b.Text + "0"

            If TextBox4b.Text > 10000 Then

                TextBox4b.Text = "0"

            End If

            textbox4bValue = TextBox4b.Text

        End If

        If TextBox5.Focused Then

            TextBox5.Text = TextBox5.Text + "0"

            If TextBox5.Text > 10000 Then

                TextBox5.Text = "0"

            End If

            textbox5Value = TextBox5.Text

        End If

        If TextBox6.Focused Then

            TextBox6.Text = TextBox6.Text + "0"

            If TextBox6.Text > 10000 Then

                TextBox6.Text = "0"

            End If

            textbox6Value = TextBox6.Text

        End If

        If TextBox7b.Focused Then

            TextBox7b.Text = TextBox7b.Text + "0"

            If TextBox7b.Text > 10000 Then

                TextBox7b.Text = "0"

            End If

            textbox7bValue = TextBox7b.Text

        End If

        If TextBox8.Focused Then

            TextBox8.Text = TextBox8.Text + "0"

            If TextBox8.Text > 10000 Then

                TextBox8.Text = "0"

            End If

            textbox8Value = TextBox8.Text

        End If

        If TextBox9.Focused Then

            TextBox9.Text = TextBox9.Text + "0"

            If TextBox9.Text > 10000 Then

                TextBox9.Text = "0"

            End If

            textbox9Value = TextBox9.Text

        End If


    End Sub

    ''' <summary>
    ''' Clear key. The first tap empties only the focused box and sets clrcounter to 1; a second tap
    ''' with no digit and no focus change in between finds clrcounter at 1 and empties all nine
    ''' boxes.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click


        ' The clear-all branch runs before the per-box checks. Once it has moved focus to
        ' TextBox1, the TextBox1 check below also matches if that box took focus, clearing it
        ' again and setting clrcounter back to 1, so a third tap clears all nine once more.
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
            TextBox1.Focus()
        End If

        ' Each check zeroes both the text and its Integer field so the two stay in step.
        If (TextBox1.Focused) Then

            TextBox1.Text = "" : textbox1Value = 0
            clrcounter = 1

        End If

        If (TextBox2.Focused) Then

            TextBox2.Text = "" : textbox2Value = 0
            clrcounter = 1

        End If

        If (TextBox3.Focused) Then

            TextBox3.Text = "" : textbox3Value = 0
            clrcounter = 1

        End If

        If (TextBox4b.Focused) Then

            TextBox4b.Text = "" : textbox4bValue = 0
            clrcounter = 1

        End If

        If (TextBox5.Focused) Then

            TextBox5.Text = "" : textbox5Value = 0
            clrcounter = 1

        End If

        If (TextBox6.Focused) Then

            TextBox6.Text = "" : textbox6Value = 0
            clrcounter = 1

        End If

        If (TextBox7b.Focused) Then

            TextBox7b.Text = "" : textbox7bValue = 0
            clrcounter = 1

        End If

        If (TextBox8.Focused) Then

            TextBox8.Text = "" : textbox8Value = 0
            clrcounter = 1

        End If

        If (TextBox9.Focused) Then

            TextBox9.Text = "" : textbox9Value = 0
            clrcounter = 1

        End If


    End Sub

    'clrcounter used as long as NO entry made into on screen keypad, used to clear text box.
    Private Sub TextBox1_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus


        ' A box gaining focus cancels a pending clear-all: clearing TextBox2, tapping TextBox3 and
        ' then clearing again empties only TextBox3.
        clrcounter = 0
    End Sub

    Private Sub TextBox2_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus


        ' Same reset for the second box; each of the nine boxes has its own GotFocus handler doing
        ' this.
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

        ' Last of the nine resets; a box added to the sheet needs a handler like this for the
        ' clear key to treat it the same way.
        clrcounter = 0
    End Sub

    ''' <summary>
    ''' Next-field key: moves focus one box along the order 1, 2, 3, 4b, 5, 6, 7b, 8, 9 and from 9
    ''' back to 1.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click

        ' Set once a move is made. Each Focus call makes the next box the focused one, so without
        ' this flag the following checks would match in turn and one tap would walk focus through
        ' every later box.
        Dim iterationflag As Integer = 0

        If (TextBox1.Focused = True And iterationflag = 0) Then

            TextBox2.Focus()
            iterationflag = 1

        End If

        If (TextBox2.Focused = True And iterationflag = 0) Then

            TextBox3.Focus()
            iterationflag = 1

        End If

        If (TextBox3.Focused = True And iterationflag = 0) Then

            TextBox4b.Focus()
            iterationflag = 1

        End If

        If (TextBox4b.Focused = True And iterationflag = 0) Then

            TextBox5.Focus()
            iterationflag = 1

        End If

        If (TextBox5.Focused = True And iterationflag = 0) Then

            TextBox6.Focus()
            iterationflag = 1

        End If

        If (TextBox6.Focused = True And iterationflag = 0) Then

            TextBox7b.Focus()
            iterationflag = 1

        End If

        If (TextBox7b.Focused = True And iterationflag = 0) Then

            TextBox8.Focus()
            iterationflag = 1

        End If

        If (TextBox8.Focused = True And iterationflag = 0) Then

            TextBox9.Focus()
            iterationflag = 1

        End If

        If (TextBox9.Focused = True And iterationflag = 0) Then

            TextBox1.Focus()
            iterationflag = 1

        End If

    End Sub

    ''' <summary>
    ''' Save key: writes the three lines as three rows, then asks whether more sets follow and
    ''' resets the sheet according to the answer.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click

        Dim msg As MsgBoxResult
        Dim thisdate As Date

        ' A click while savecounter is 1 is ignored; the flag is cleared again on both the failure
        ' path and the normal end.
        If savecounter = 0 Then

            savecounter = 1 ' Set counter to disable Save Click while it runs.

            ' Empty boxes get the text "0" from the Integer 0, so an untouched line is stored as a
            ' row of zeros rather than skipped.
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

            ' Every box is re-read here because autofill fills the boxes' Text without touching
            ' these fields, so the values saved are the ones on screen.
            textbox1Value = TextBox1.Text
            textbox2Value = TextBox2.Text
            textbox3Value = TextBox3.Text

            textbox4bValue = TextBox4b.Text
            textbox5Value = TextBox5.Text
            textbox6Value = TextBox6.Text

            textbox7bValue = TextBox7b.Text
            textbox8Value = TextBox8.Text
            textbox9Value = TextBox9.Text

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

            ' Today carries no time of day, so every save on one day stores the same date;
            ' autofill groups a day's rows by this date and orders them by exercise_id.
            workout_date = Today

            thisdate = workout_date      ' Dated entered works
            ' A fixed user name goes into every row; autofill does not filter on it.
            user_name = "xxx"            ' User name
            ' Must match the literal autofill searches for, or its query would not find these
            ' rows.
            thisexercise = "Stiff-Legged Deadlifts"  ' Exercise name

            Dim DBconnection As SqlCeConnection = Nothing
            Dim cmdInsert As SqlCeCommand
            Dim cmdInsert2 As SqlCeCommand
            Dim cmdInsert3 As SqlCeCommand

            ' A SqlCeException stops the inserts at the failing row. Rows written before it stay
            ' in the table, and the user is told the save did not complete instead of seeing the
            ' confirmation dialog below.
            Try
                ' All three commands are created from this one connection and run while it stays
                ' open.
                DBconnection = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
                cmdInsert = DBconnection.CreateCommand
                cmdInsert2 = DBconnection.CreateCommand
                cmdInsert3 = DBconnection.CreateCommand

                ' The ? placeholders are filled in the order the parameters are added, so the Add
                ' calls follow the column list.
                cmdInsert.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                ' The NChar lengths, 30 and 35, bound the user name and exercise text sent with
                ' each row.
                cmdInsert.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                cmdInsert.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                cmdInsert.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                cmdInsert.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                cmdInsert.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                cmdInsert.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                cmdInsert.Parameters("user_name").Value = user_name
                cmdInsert.Parameters("date").Value = workout_date
                cmdInsert.Parameters("exercise").Value = thisexercise
                cmdInsert.Parameters("set_number").Value = exSet1
                cmdInsert.Parameters("weight").Value = exWeight1
                cmdInsert.Parameters("reps").Value = exReps1
                ' The connection opens only now, after the first command is built; the second and
                ' third commands run on the same open connection.
                DBconnection.Open()
                cmdInsert.ExecuteNonQuery()

                cmdInsert2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                cmdInsert2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                cmdInsert2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                cmdInsert2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                cmdInsert2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                cmdInsert2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                cmdInsert2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                cmdInsert2.Parameters("user_name").Value = user_name
                cmdInsert2.Parameters("date").Value = workout_date
                cmdInsert2.Parameters("exercise").Value = thisexercise
                cmdInsert2.Parameters("set_number").Value = exSet2
                cmdInsert2.Parameters("weight").Value = exWeight2
                cmdInsert2.Parameters("reps").Value = exReps2
                cmdInsert2.ExecuteNonQuery()

                cmdInsert3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                cmdInsert3.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                cmdInsert3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                cmdInsert3.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                cmdInsert3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                cmdInsert3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                cmdInsert3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                cmdInsert3.Parameters("user_name").Value = user_name
                cmdInsert3.Parameters("date").Value = workout_date
                cmdInsert3.Parameters("exercise").Value = thisexercise
                cmdInsert3.Parameters("set_number").Value = exSet3
                cmdInsert3.Parameters("weight").Value = exWeight3
                cmdInsert3.Parameters("reps").Value = exReps3
                cmdInsert3.ExecuteNonQuery()

            Catch myException As SqlCeException
                ' Clearing savecounter before Exit Sub lets the user save again; the boxes keep
                ' their values, now with "0" in any that were empty.
                MsgBox("Your " & thisexercise & " sets could not be saved. " & myException.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                savecounter = 0
                Exit Sub
            Finally
                ' Runs on the normal path and also after Exit Sub in the Catch, so an opened
                ' connection is closed either way.
                If (DBconnection.State = ConnectionState.Open) Then
                    DBconnection.Close()
                End If

            End Try

            ' Reached only after all three inserts succeeded.
            msg = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")

            ' Yes keeps the form open with an empty sheet and focus on TextBox1 for the next
            ' entry.
            If msg = MsgBoxResult.Yes Then

                TextBox1.Text = "" : textbox1Value = 0
                TextBox2.Text = "" : textbox2Value = 0
                TextBox3.Text = "" : textbox3Value = 0
                TextBox4b.Text = "" : textbox4bValue = 0
                TextBox5.Text = "" : textbox5Value = 0
                TextBox6.Text = "" : textbox6Value = 0
                TextBox7b.Text = "" : textbox7bValue = 0
                TextBox8.Text = "" : textbox8Value = 0
                TextBox9.Text = "" : textbox9Value = 0
                ' Unchecking raises CheckStateChanged only if CheckBox1 was checked; that pass
                ' takes the clearing branch and sets checkboxcounter back to 0, so the next change
                ' runs autofill again.
                CheckBox1.CheckState = CheckState.Unchecked
                TextBox1.Focus()

            End If

            ' No empties the sheet the same way and hides the form rather than closing it, so the
            ' instance and its fields remain for a later Show.
            If msg = MsgBoxResult.No Then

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

            ' Re-enables the save key only after the dialog has been answered.
            savecounter = 0

        End If

    End Sub

    ''' <summary>
    ''' On each check-state change, switches between loading the last save and emptying the boxes.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged

        ' Decided by checkboxcounter rather than CheckState, so the first change after start, or
        ' after a pass through the clearing branch, loads data whether the box became checked or
        ' unchecked.
        If checkboxcounter = 0 Then

            ' Show the last entry in the calendar where the selected exercise was entered.
            autofill() 'Call the work to read and auto fill your Sheet
            checkboxcounter = checkboxcounter + 1
        Else

            '   Erase the auto fill text boxes and set the focus back to TextBox1.
            TextBox1.Text = "" : textbox1Value = 0
            TextBox2.Text = "" : textbox2Value = 0
            TextBox3.Text = "" : textbox3Value = 0
            TextBox4b.Text = "" : textbox4bValue = 0
            TextBox5.Text = "" : textbox5Value = 0
            TextBox6.Text = "" : textbox6Value = 0
            TextBox7b.Text = "" : textbox7bValue = 0
            TextBox8.Text = "" : textbox8Value = 0
            TextBox9.Text = "" : textbox9Value = 0
            TextBox1.Focus()
            checkboxcounter = 0
        End If

    End Sub

    ''' <summary>
    ''' Fills the nine boxes from the rows of the most recent date for this exercise. Only the
    ''' boxes' Text changes; textbox1Value and the other fields keep their values until a keypad,
    ''' clear or save action updates them.
    ''' </summary>
    Public Sub autofill()
        ' Variables to use with database.
        ' Command object to send out SQL requests to the database.
        Dim cmdSelect As SqlCeCommand
        ' Connection object that connects to the database.
        Dim conn As SqlCeConnection
        ' Reader object that get records from the database.
        Dim reader As SqlCeDataReader

        ' Counts rows read for the newest date, starting at 1; after the loop, a value of 1 means
        ' no row came back.
        Dim INCNo As Integer = 1
        ' Date of the first row read; the loop stops at the first later row whose date differs.
        Dim lastdate As Date



        ' The same literal the save handler stores, so the query matches those rows.
        thisexercise = "Stiff-Legged Deadlifts" ' Set the exercise type ....

        ' Initialize the text boxes on the screen.
        TextBox1.Text = "" : TextBox2.Text = "" : TextBox3.Text = ""
        TextBox4b.Text = "" : TextBox5.Text = "" : TextBox6.Text = ""
        TextBox7b.Text = "" : TextBox8.Text = "" : TextBox9.Text = ""
        ' Zeroed on each call so values from an earlier read cannot show when the newest date has
        ' fewer than three rows.
        SET1 = 0 : WEIGHT1 = 0 : REPS1 = 0
        SET2 = 0 : WEIGHT2 = 0 : REPS2 = 0
        SET3 = 0 : WEIGHT3 = 0 : REPS3 = 0

        ' Connect to the database.
        conn = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        ' Opened before the query and closed after the loop, together with the reader.
        conn.Open()

        ' Read the data for the selected exercise.
        Dim cmdstr As String
        ' Rows come newest date first, then newest exercise_id first. workout_date holds only the
        ' day, so exercise_id tells saves made on the same day apart. For example, two saves that
        ' day, both numbered 1, 2, 3, come back as 3, 2, 1 of the second save, then of the first.
        ' The all-zero rows saved for empty set boxes are read too.
        cmdstr = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE " & _
         "(exercise = ?"
        ' The single ? is the exercise parameter added below.
        cmdstr = cmdstr + ")  ORDER BY date DESC,exercise_id DESC"

        cmdSelect = New SqlCeCommand(cmdstr, conn)
        cmdSelect.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        cmdSelect.Parameters("exercise").Value = thisexercise

        reader = cmdSelect.ExecuteReader
        Do While reader.Read
            If (INCNo = 1) Then
                lastdate = CDate(reader("date"))
            ElseIf CDate(reader("date")) <> lastdate Then
                Exit Do
            End If

            ' Only the first three rows of the newest date are kept, the third line first. Later
            ' rows of that date are still read and then dropped.
            If (INCNo = 3) Then
                SET1 = (CType(reader("set_number"), Integer))
                WEIGHT1 = (CType(reader("weight"), Integer))
                REPS1 = (CType(reader("reps"), Integer))

            ElseIf (INCNo = 2) Then
                SET2 = (CType(reader("set_number"), Integer))
                WEIGHT2 = (CType(reader("weight"), Integer))
                REPS2 = (CType(reader("reps"), Integer))

            ElseIf (INCNo = 1) Then
                SET3 = (CType(reader("set_number"), Integer))
                WEIGHT3 = (CType(reader("weight"), Integer))
                REPS3 = (CType(reader("reps"), Integer))

            End If
            INCNo = INCNo + 1

        Loop

        ' Close the database connection.
        reader.Close()
        ' Both are closed only after the loop ends, whether it ran out of rows or stopped at a new
        ' date.
        conn.Close()

        ' "No entries" means that no row was read. Slots the reader does not reach stay 0.
        If INCNo = 1 Then
            ' The boxes are still filled below, which with every slot at 0 leaves all nine blank.
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
        End If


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
