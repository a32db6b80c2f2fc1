' Runs a nine-box worksheet form where the user logs up to three bench press sets, each as set
' number, weight and reps, by clicking picture-box buttons for digits, Clear, Next and Save. The
' digit, Clear and Next buttons act only on whichever grid box holds focus, and each box has an
' Integer field that the handlers update along with its text. Save writes the three grid lines as
' three rows of the workout_ppc table in a SQL Server Compact database file. The autofill checkbox
' reads the latest day's rows back into the grid. Three counters carry state between clicks:
' clrcounter gives Clear its two-press behaviour, savecounter guards a running save, and
' checkboxcounter makes the checkbox alternate between filling and emptying the grid.
Imports System.Data.SqlServerCe
''' <summary>
''' The grid has three lines, as Save maps them: TextBox1, TextBox2 and TextBox3 hold set number,
''' weight and reps of the first line, TextBox4b, TextBox5 and TextBox6 the second, and TextBox7b,
''' TextBox8 and TextBox9 the third.
''' </summary>
Public Class Bench_Press_Sheet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Integer fields for the nine grid boxes, in grid order; an empty box is held as 0. Autofill
    ''' writes only the box text, but Save reads every field back from its box before using it, so
    ''' text placed by autofill still saves correctly.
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
    ''' Holds 1 after a Clear press has emptied the focused box, and 0 otherwise; a Clear press
    ''' while it is 1 empties the whole grid. Any digit press, or any grid box gaining focus, sets
    ''' it back to 0.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' Set to 1 while a save runs and back to 0 when that save ends or fails; a Save click while it
    ''' is 1 does nothing.
    ''' </summary>
    Dim savecounter As Integer = 0
    ''' <summary>
    ''' These fill the user_name, date and exercise columns of each inserted row. Save sets all
    ''' three just before its inserts, and autofill also sets thisexercise for its query.
    ''' </summary>
    Dim user_name As String
    Dim workout_date As Date
    Dim thisexercise As String
    ''' <summary>
    ''' Set number, weight and reps of the three grid lines, copied from the box fields in Save and
    ''' bound to its three insert commands in line order.
    ''' </summary>
    Dim exSet1, exWeight1, exReps1, exSet2, exWeight2, exReps2, exSet3, exWeight3, exReps3 As Integer

    ''' <summary>
    ''' Every handler below uses controls that InitializeComponent creates, so nothing may touch
    ''' them before that call.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Entry point: runs a new instance of this form as the application's main form, and the
    ''' message loop ends when that form closes.
    ''' </summary>
    Shared Sub Main()
        Application.Run(New Bench_Press_Sheet)
    End Sub


#Region " Exit to the Main Menu "

    ''' <summary>
    ''' Opens a newly built workout wizard form. Any instance already held in formTracker is closed
    ''' and replaced rather than reused, so the wizard always starts fresh; this method neither
    ''' hides nor closes the sheet.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub
#End Region

#Region " Navigate to top level menu items "

    ''' <summary>
    ''' Shows the shaping form held in formTracker, creating it on first use and reusing that same
    ''' instance later, so its state carries over between visits.
    ''' </summary>
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If formTracker.frmshaping Is Nothing Then
            formTracker.frmshaping = New shaping
        End If
        formTracker.frmshaping.Show()
    End Sub

    ''' <summary>
    ''' Works like the shaping item: the anatomy instance is created once and then reused on every
    ''' later call.
    ''' </summary>
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If formTracker.frmanatomy Is Nothing Then
            formTracker.frmanatomy = New anatomy
        End If
        formTracker.frmanatomy.Show()
    End Sub
#End Region

#Region "        Primes Textbox 1, Put the focus in it when form first loads"

    ''' <summary>
    ''' Focus starts in TextBox1 because the digit and Clear buttons act only on the focused box;
    ''' with no grid box focused, a digit press changes nothing.
    ''' </summary>
    Private Sub Bench_Press_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Focus()
    End Sub
#End Region

#Region " Numeric Buttons "
#Region " Button #1 "

    ''' <summary>
    ''' Appends the digit 1 to the focused grid box and updates that box's Integer field. Only one
    ''' control holds focus at a time, so at most one of the nine blocks runs. Comparing the text
    ''' with 10000 converts it to a number, so a box accepts values up to 10000. A digit that would
    ''' push it higher starts the box over with just that digit.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        'Clear functions as if clear button was never run
        clrcounter = 0
        'Add button value to textbox1 value
        If TextBox1.Focused Then
            ' The + joins two strings here, so pressing 1 after 25 gives 251, not 26.
            TextBox1.Text = TextBox1.Text + "1"
            'Control max length of textbox1
            If TextBox1.Text > 10000 Then
                ' With 1000 shown, pressing 1 gives 10001, which is above 10000, so the box
                ' restarts at 1.
                TextBox1.Text = "1"
            End If
            'Save textbox value as integer
            textbox1Value = CInt(TextBox1.Text)
        End If
        ' The same append, limit and update steps repeat for the other eight boxes; they differ
        ' only in which box and field they touch.
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "1"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "1"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "1"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "1"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "1"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "1"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "1"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "1"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "1"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "1"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "1"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "1"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "1"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "1"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "1"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "1"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the digit 1 button, with 2 appended: a box showing 250 becomes 2502, while one
    ''' showing 5000 would become 50002, above 10000, and restarts at 2.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' A digit press cancels a pending second Clear press, so a Clear pressed right after
        ' typing again empties only the focused box.
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "2"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "2"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "2"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "2"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "2"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "2"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "2"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "2"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "2"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "2"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "2"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "2"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "2"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "2"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "2"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "2"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "2"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "2"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit 3 button: after 999 a press gives 9993, still within the limit, while after 1200 it
    ''' gives 12003 and the box restarts at 3.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "3"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "3"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "3"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "3"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "3"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "3"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "3"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "3"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "3"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "3"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "3"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "3"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "3"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "3"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "3"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "3"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "3"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "3"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit 4 button, identical apart from the digit; in an empty box the first press just gives
    ''' 4, because joining onto an empty string adds nothing in front.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "4"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "4"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "4"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "4"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "4"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "4"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "4"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "4"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "4"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "4"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "4"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "4"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "4"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "4"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "4"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "4"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "4"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "4"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit 5 button: a weight of 135 takes three presses into an empty box, 1, 3 and 5, and after
    ''' each press the Integer field holds the value shown, ending at 135.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "5"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "5"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "5"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "5"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "5"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "5"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "5"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "5"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "5"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "5"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "5"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "5"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "5"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "5"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "5"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "5"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "5"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "5"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit 6 button; like every digit button it first sets clrcounter to 0, so the next Clear
    ''' press is treated as a first press.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "6"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "6"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "6"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "6"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "6"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "6"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "6"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "6"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "6"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "6"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "6"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "6"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "6"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "6"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "6"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "6"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "6"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "6"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit 7 button: any value from 1000 up followed by 7 is above 10000, for example 1000 gives
    ''' 10007, so a fifth digit 7 always restarts the box at 7.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "7"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "7"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "7"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "7"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "7"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "7"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "7"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "7"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "7"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "7"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "7"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "7"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "7"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "7"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "7"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "7"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "7"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "7"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit 8 button; only the block for the focused box updates its field, so the other eight
    ''' fields keep their values.
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "8"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "8"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "8"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "8"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "8"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "8"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "8"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "8"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "8"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "8"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "8"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "8"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "8"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "8"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "8"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "8"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "8"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "8"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit 9 button: 999 followed by 9 gives 9999, which is accepted, and one more 9 gives 99999,
    ''' which restarts the box at 9.
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "9"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "9"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "9"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "9"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "9"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "9"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "9"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "9"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "9"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "9"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "9"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "9"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "9"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "9"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "9"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "9"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "9"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "9"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit 0 button: 1000 followed by 0 gives exactly 10000, which is not above the limit and is
    ''' kept, while 10000 followed by 0 restarts the box at 0. A 0 pressed into an empty box shows
    ''' 0, and a digit pressed after it gives text such as 05, which CInt reads as 5.
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "0"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "0"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "0"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "0"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "0"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "0"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "0"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "0"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "0"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "0"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "0"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "0"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "0"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "0"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "0"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "0"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "0"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "0"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
#End Region

#End Region

#Region " Clear Button "

    ''' <summary>
    ''' Clear works in two presses. The first press empties the focused box, zeroes its field and
    ''' sets clrcounter to 1. A second press with no digit or focus change in between finds
    ''' clrcounter at 1, so it empties all nine boxes and their fields and moves focus to TextBox1.
    ''' Any digit press or focus change between the two presses resets clrcounter, so the next press
    ''' counts as a first press again.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        'Clear Function is more complicated than expected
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

            ' The checks for a focused box below still run in this same press; if TextBox1 has
            ' taken focus, its block empties it again and sets clrcounter back to 1.
            clrcounter = 0
            TextBox1.Focus()
        End If
        'Empty value of any Textbox that has the focus
        'Save an empty string for selected textbox
        If TextBox1.Focused = True Then
            TextBox1.Text = ""
            'Enter 0 as value for selected textbox
            textbox1Value = 0
            ' Setting clrcounter to 1 makes the next Clear press empty the whole grid, unless a
            ' digit press or focus change comes first.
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
#End Region

#Region " Auto-Focus Functions "
    ''' <summary>
    ''' Each grid box sets clrcounter to 0 when it gains focus, so after moving to another box, by
    ''' clicking it or with the Next button, the next Clear press empties only that box.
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
    ''' Moves focus one box forward in grid order 1, 2, 3, 4b, 5, 6, 7b, 8, 9, and from TextBox9
    ''' back to TextBox1. All checks run one after another in the same call, and each Focus call
    ''' makes its target the focused box. The local counter becomes 1 after the first move, so every
    ''' later check is false and a press moves focus by at most one box.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        Dim counter As Integer = 0
        If TextBox1.Focused And counter = 0 Then
            TextBox2.Focus()
            counter = 1
        End If
        If TextBox2.Focused And counter = 0 Then
            TextBox3.Focus()
            counter = 1
        End If
        If TextBox3.Focused And counter = 0 Then
            TextBox4b.Focus()
            counter = 1
        End If
        If TextBox4b.Focused And counter = 0 Then
            TextBox5.Focus()
            counter = 1
        End If
        If TextBox5.Focused And counter = 0 Then
            TextBox6.Focus()
            counter = 1
        End If
        If TextBox6.Focused And counter = 0 Then
            TextBox7b.Focus()
            counter = 1
        End If
        If TextBox7b.Focused And counter = 0 Then
            TextBox8.Focus()
            counter = 1
        End If
        If TextBox8.Focused And counter = 0 Then
            TextBox9.Focus()
            counter = 1
        End If
        ' This wrap check comes last. After a press in TextBox8 moves focus to TextBox9, this
        ' check would send focus on to TextBox1 if counter did not already stop it.
        If TextBox9.Focused And counter = 0 Then
            TextBox1.Focus()
            counter = 1
        End If
    End Sub
#End Region

#Region " Save Function "

    ''' <summary>
    ''' Writes the grid as three rows of workout_ppc, one per grid line, then asks whether more sets
    ''' will follow and resets the sheet to match. Empty boxes are saved as 0. On a database error
    ''' it shows the message and leaves savecounter at 0. The boxes keep their values, but empty
    ''' ones now show 0.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        'Empty Textboxes Will Always be Saved as Zeros
        Dim dbconnect As SqlCeConnection
        ' savecounter is set before any other work, so a Save click that comes while this one runs
        ' is ignored; both ways out below set it back to 0.
        If savecounter = 0 Then
            savecounter = 1

            ' CInt below cannot convert an empty string, so empty boxes become "0" first. An empty
            ' set number is stored as a row with set_number 0, which autofill shows as blank.
            If TextBox1.Text = "" Then
                ' Assigning the Integer 0 to Text stores the string "0", which the conversions
                ' below accept.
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


            'Convert Selected Text In Textboxes Into Integers
            textbox1Value = CInt(TextBox1.Text)
            textbox2Value = CInt(TextBox2.Text)
            textbox3Value = CInt(TextBox3.Text)
            textbox4bValue = CInt(TextBox4b.Text)
            textbox5Value = CInt(TextBox5.Text)
            textbox6Value = CInt(TextBox6.Text)
            textbox7bValue = CInt(TextBox7b.Text)
            textbox8Value = CInt(TextBox8.Text)
            textbox9Value = CInt(TextBox9.Text)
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

            ' Date.Today has no time part, so every save made on one day stores the same date
            ' value. In autofill exercise_id keeps those saves apart.
            workout_date = Date.Today

            Dim response As MsgBoxResult
            'Enter User's Data Into Database 
            Dim mydate As Date = workout_date
            user_name = "xxx"
            ' Autofill filters rows on this same exercise text, so both places must use the same
            ' string for saved rows to be found.
            thisexercise = "Bench Press"

            dbconnect = Nothing
            Try
                ' The database file path appears here and again in autofill, so both must change
                ' together.
                dbconnect = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
                Dim insert1 As SqlCeCommand = dbconnect.CreateCommand
                Dim insert2 As SqlCeCommand = dbconnect.CreateCommand
                Dim insert3 As SqlCeCommand = dbconnect.CreateCommand

                ' SQL Server Compact binds ? placeholders by position, so the six parameters must
                ' be added in the same order as the column list; the names only serve to set the
                ' values below.
                insert1.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                insert1.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                insert1.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                insert1.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                insert1.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                insert1.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                insert1.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                insert1.Parameters("user_name").Value = user_name
                insert1.Parameters("date").Value = workout_date
                insert1.Parameters("exercise").Value = thisexercise
                insert1.Parameters("set_number").Value = exSet1
                insert1.Parameters("weight").Value = exWeight1
                insert1.Parameters("reps").Value = exReps1
                ' The connection opens only here, after the first command is built, and the two
                ' later inserts reuse it while it stays open. No transaction groups the three
                ' inserts, so each one commits on its own and rows already inserted stay in the
                ' table if a later insert fails.
                dbconnect.Open()
                insert1.ExecuteNonQuery()

                ' The second grid line uses the same statement and parameter order, bound to the
                ' exSet2, exWeight2 and exReps2 values.
                insert2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                insert2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                insert2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                insert2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                insert2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                insert2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                insert2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                insert2.Parameters("user_name").Value = user_name
                insert2.Parameters("date").Value = workout_date
                insert2.Parameters("exercise").Value = thisexercise
                insert2.Parameters("set_number").Value = exSet2
                insert2.Parameters("weight").Value = exWeight2
                insert2.Parameters("reps").Value = exReps2
                insert2.ExecuteNonQuery()

                ' The third grid line is inserted last, so in a single save it gets the newest
                ' row; autofill puts that row in the bottom line.
                insert3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                insert3.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                insert3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                insert3.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                insert3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                insert3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                insert3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                insert3.Parameters("user_name").Value = user_name
                insert3.Parameters("date").Value = workout_date
                insert3.Parameters("exercise").Value = thisexercise
                insert3.Parameters("set_number").Value = exSet3
                insert3.Parameters("weight").Value = exWeight3
                insert3.Parameters("reps").Value = exReps3
                insert3.ExecuteNonQuery()
            Catch exception As SqlCeException
                ' The grid is kept as it is so the sets can be saved again.
                MsgBox("Your " & thisexercise & " sets could not be saved. " & exception.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                savecounter = 0
                ' Exit Sub inside Try still runs the Finally block, so the connection is closed
                ' before the method returns.
                Exit Sub
            Finally
                ' Closes the connection whether the inserts succeeded or not; the State check
                ' skips Close when the failure came before Open.
                If dbconnect.State = ConnectionState.Open Then
                    dbconnect.Close()
                End If
            End Try

            'Ask User If They Will Be Adding More Data, and Prepare the Worksheet Accordingly
            response = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")

            ' Yes keeps the sheet open with an empty grid for the next sets. Unchecking CheckBox1
            ' raises CheckStateChanged only if it was checked; with checkboxcounter at 1, that
            ' handler takes its clearing branch and sets the counter back to 0, so the checkbox
            ' and its counter stay in step.
            If response = MsgBoxResult.Yes Then
                'Display Same Exercise Sheet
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
                TextBox1.Focus()
            End If

            ' No empties the grid and unchecks the box the same way, then hides the form rather
            ' than closing it, so the instance and its fields remain for a later Show.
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

                'Auto-fill Button Checkbox Status
                CheckBox1.CheckState = CheckState.Unchecked
                Me.Hide()
            End If

            ' Reached after either answer, so the next Save click runs again.
            savecounter = 0
        End If
    End Sub

    ''' <summary>
    ''' Switches between 0 and 1 on each check-state change of CheckBox1: at 0 the next change fills
    ''' the grid from the database, and at 1 it empties the grid.
    ''' </summary>
    Dim checkboxcounter As Integer = 0

    ''' <summary>
    ''' Rows read by autofill. Slots 1 to 3 hold the three lines of the last save, as set number,
    ''' weight and reps.
    ''' </summary>
    Dim SET1, WEIGHT1, REPS1, SET2, WEIGHT2, REPS2, SET3, WEIGHT3, REPS3 As Integer

    ''' <summary>
    ''' Runs on every check-state change, whether the user or code made it. The branch follows
    ''' checkboxcounter rather than CheckState, so the code that unchecks the box after a save
    ''' relies on the counter and the box changing together.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        If checkboxcounter = 0 Then
            'Enter User Data Into Corresponding Textboxes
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
            TextBox7b.Text = ""
            textbox7bValue = 0
            TextBox8.Text = ""
            textbox8Value = 0
            TextBox9.Text = ""
            textbox9Value = 0

            ' Focus goes back to TextBox1 so the digit buttons have a target once the grid is
            ' empty.
            TextBox1.Focus()
            checkboxcounter = 0
        End If
    End Sub
#End Region

#Region "      Autofill Function     "

    ''' <summary>
    ''' Fills the grid with the rows stored on the latest day for this exercise: the newest row goes
    ''' in the bottom line and older rows fill the lines above it. Slots and boxes are cleared
    ''' first, so a line with no matching row stays blank, and any 0 value also shows as an empty
    ''' box. It writes only box text; the Integer fields are updated when Save reads the boxes.
    ''' </summary>
    Public Sub autofill()
        Dim cmd As SqlCeCommand
        Dim dbconnect As SqlCeConnection
        Dim dbReader As SqlCeDataReader
        ' counter numbers the rows as they are read, starting at 1. After the loop it is one more
        ' than the number of rows read from the latest day.
        Dim counter As Integer = 1

        thisexercise = "Bench Press"
        ' The slots are fields, so they are zeroed first; otherwise, when the latest day has fewer
        ' than three rows, they would still hold the values of a previous autofill.
        SET1 = 0
        WEIGHT1 = 0
        REPS1 = 0
        SET2 = 0
        WEIGHT2 = 0
        REPS2 = 0
        SET3 = 0
        WEIGHT3 = 0
        REPS3 = 0

        'All Textboxes Clearing
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""

        'Pull Data From Database and Assign it to Various Variables
        dbconnect = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        dbconnect.Open()
        ' The zero rows Save writes for empty set boxes are read too. Newest date comes first,
        ' then newest row first, so the last save's lines 3, 2, 1 come before any earlier save.
        Dim selectcmd As String = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        selectcmd &= "(exercise = ?"
        selectcmd &= ") ORDER BY date DESC,exercise_id DESC"
        cmd = New SqlCeCommand(selectcmd, dbconnect)
        ' Bound as a parameter; it must equal the exercise text Save writes for the stored rows to
        ' match.
        cmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        cmd.Parameters("exercise").Value = thisexercise
        dbReader = cmd.ExecuteReader()

        ' Only the first three rows of the latest day fill the slots. Later rows of that day are
        ' read and ignored, so if it has more than three sets, the rest are not shown. A row of an
        ' earlier day ends the loop.
        Dim lastDate As Date
        While dbReader.Read()
            ' AndAlso keeps the first row out of the date test, since lastDate is only set from
            ' that row. Date.Today values from the same day compare equal, so every save from that
            ' day passes.
            If counter > 1 AndAlso CDate(dbReader("date")) <> lastDate Then Exit While
            ' Slots are filled in reverse. Say one day's rows are read as id 12 (set 3, weight
            ' 100, reps 5), id 11 (set 2, 100, 8) and id 10 (set 1, 95, 10). Counter 1 puts 3,
            ' 100, 5 in slot 3, counter 2 fills slot 2, and counter 3 puts 1, 95, 10 in slot 1.
            ' The grid then shows the lines in the order they were saved.
            If counter = 3 Then
                SET1 = CInt(dbReader("set_number"))
                WEIGHT1 = CInt(dbReader("weight"))
                REPS1 = CInt(dbReader("reps"))
            ElseIf counter = 2 Then
                SET2 = CInt(dbReader("set_number"))
                WEIGHT2 = CInt(dbReader("weight"))
                REPS2 = CInt(dbReader("reps"))
            ElseIf counter = 1 Then
                ' Only the first row sets lastDate; the test above compares every later row with
                ' it.
                lastDate = CDate(dbReader("date"))
                SET3 = CInt(dbReader("set_number"))
                WEIGHT3 = CInt(dbReader("weight"))
                REPS3 = CInt(dbReader("reps"))
            End If
            ' counter keeps rising past 3 for further rows of the same day; those rows match no
            ' branch and are skipped.
            counter = counter + 1
        End While

        dbReader.Close()

        dbconnect.Close()
        ' counter is still 1 only when no row was read.
        If counter = 1 Then
            ' After this message the grid is still filled below, and with every slot at 0 all nine
            ' boxes end up empty.
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
        End If
        'Put the Variables in the Appropreiate Textboxes
        TextBox1.Text = SET1
        ' Assigning an Integer to Text gives its decimal string, and comparing that text with 0 is
        ' numeric. So a slot holding 0 shows as an empty box, whether it was never filled or holds
        ' a 0 that Save wrote for an empty box; a real weight or reps of 0 also shows blank. If
        ' the latest day has only one row, only slot 3 is filled, so the bottom line shows values
        ' and the top two stay empty.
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
        ' Slot 3 holds the newest row and goes to the bottom line, matching the third insert in
        ' Save.
        TextBox7b.Text = SET3
        If TextBox7b.Text = 0 Then TextBox7b.Text = ""
        TextBox8.Text = WEIGHT3
        If TextBox8.Text = 0 Then TextBox8.Text = ""
        TextBox9.Text = REPS3
        If TextBox9.Text = 0 Then TextBox9.Text = ""
    End Sub
#End Region

End Class
