' A data-entry form for one exercise. Nine text boxes hold three lines of set number, weight and
' reps, and they are filled from an on-screen keypad of picture boxes rather than the keyboard.
' Digit images append to whichever box has focus. One image moves focus around the boxes in a
' fixed ring, and another clears the focused box or, on a second press in a row, every box. The
' save image copies the boxes into integer fields and inserts three rows, one per line, into the
' workout_ppc table of a SQL Server Compact database, all stamped with today's date. Ticking the
' check box fills the boxes from the newest saved date for this exercise, and the next change of
' its state empties them; clrcounter, savecounter and checkboxcounter carry state between these
' handlers.
Imports System.Data.SqlServerCe

Partial Public Class Hack_Squats_Sheet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the controls through InitializeComponent, so the keypad handlers below can rely on
    ''' the nine text boxes, the picture boxes and CheckBox1 existing once construction ends.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Entry point when this form starts the program: Application.Run shows a new instance and
    ''' keeps the message loop running until that form closes.
    ''' </summary>
    Shared Sub Main()
        Application.Run(New Hack_Squats_Sheet())
    End Sub

    ''' <summary>
    ''' Integer mirrors of the nine boxes, in screen order. Boxes 1-3 are the first line (set,
    ''' weight, reps), 4b-6 the second and 7b-9 the third. A digit press refreshes the mirror of the
    ''' box it changed, and a save refreshes all nine.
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
    ''' Holds 1 only while the last keypad action cleared a single focused box. Any digit press or
    ''' focus change puts it back to 0, so emptying every box needs two clear presses in a row.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' Becomes 1 while a save runs and returns to 0 when the save finishes or a database error is
    ''' caught; the save body only runs while it is 0.
    ''' </summary>
    Dim savecounter As Integer = 0
    ''' <summary>
    ''' user_name, workout_date and thisexercise are the values shared by all three inserted rows;
    ''' thisexercise is also the filter that autofill reads by.
    ''' </summary>
    Dim user_name As String
    Dim workout_date As Date
    Dim thisexercise As String
    ''' <summary>
    ''' Values bound to the three inserts, line by line, copied from the box mirrors at save time.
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
    ''' <summary>
    ''' Counts changes of CheckBox1's state, not the state itself. A value of 0 means the next
    ''' change fills the boxes, and 1 means it empties them.
    ''' </summary>
    Dim checkboxcounter As Integer = 0
    ''' <summary>
    ''' Lines read back by autofill. Each is set to 0 before the query, so a line with no matching
    ''' row stays 0 and shows as a blank box.
    ''' </summary>
    Dim SET1 As Integer
    Dim WEIGHT1 As Integer
    Dim REPS1 As Integer
    Dim SET2 As Integer
    Dim WEIGHT2 As Integer
    Dim REPS2 As Integer
    Dim SET3 As Integer
    Dim WEIGHT3 As Integer
    Dim REPS3 As Integer


    '********************************************************************
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Keeps at most one wizard form in the shared formTracker slot: an existing one is closed
        ' and replaced, so the form shown is always a newly built instance.
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If

        ' Show is called on both paths and does not wait for the wizard, so this sheet keeps
        ' running behind it.
        formTracker.frmWorkoutWizard.Show()
    End Sub
    Private Sub Hack_Squats_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Puts the first box in focus so keypad presses have a target as soon as the form appears;
        ' with no box focused, every digit handler changes nothing.
        TextBox1.Focus()
    End Sub
    '*****************************************************************

    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Digit-1 key. Resetting clrcounter means a clear press after typing empties only the
        ' focused box. Each block below tests one box, and only the box holding focus changes,
        ' which relies on a tap on the image leaving focus where it was.
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "1"
            ' The comparison turns the text into a number, so a box accepts values up to 10000 and
            ' one more digit past that restarts it at this key's digit. Example: '1000' then 1
            ' gives '10001', which is over 10000, so the box becomes '1'.
            If TextBox1.Text > 10000 Then TextBox1.Text = "1"
            ' The text converts implicitly to Integer, keeping the mirror in step with what the
            ' box shows.
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "1"
            If TextBox2.Text > 10000 Then TextBox2.Text = "1"
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "1"
            If TextBox3.Text > 10000 Then TextBox3.Text = "1"
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "1"
            If TextBox4b.Text > 10000 Then TextBox4b.Text = "1"
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "1"
            If TextBox5.Text > 10000 Then TextBox5.Text = "1"
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "1"
            If TextBox6.Text > 10000 Then TextBox6.Text = "1"
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "1"
            If TextBox7b.Text > 10000 Then TextBox7b.Text = "1"
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "1"
            If TextBox8.Text > 10000 Then TextBox8.Text = "1"
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "1"
            If TextBox9.Text > 10000 Then TextBox9.Text = "1"
            textbox9Value = TextBox9.Text
        End If
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' Digit-2 key; same flow as the 1 key, one block per box, with only the focused box
        ' changing.
        clrcounter = 0
        If TextBox1.Focused = True Then

            TextBox1.Text = TextBox1.Text + "2"
            ' Example: '9999' then 2 gives '99992', over 10000, so the box restarts at '2'; '100'
            ' then 2 gives '1002' and stays.
            If TextBox1.Text > 10000 Then TextBox1.Text = "2"
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "2"
            If TextBox2.Text > 10000 Then TextBox2.Text = "2"
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "2"
            If TextBox3.Text > 10000 Then TextBox3.Text = "2"
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "2"
            If TextBox4b.Text > 10000 Then TextBox4b.Text = "2"
            textbox4bValue = TextBox4b.Text
        End If


        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "2"
            If TextBox5.Text > 10000 Then TextBox5.Text = "2"
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "2"
            If TextBox6.Text > 10000 Then TextBox6.Text = "2"
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "2"
            If TextBox7b.Text > 10000 Then TextBox7b.Text = "2"
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "2"
            If TextBox8.Text > 10000 Then TextBox8.Text = "2"
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "2"
            If TextBox9.Text > 10000 Then TextBox9.Text = "2"
            textbox9Value = TextBox9.Text
        End If
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        ' Digit-3 key; the same per-box pattern, and like every digit it also cancels a pending
        ' second clear press.
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "3"
            ' Example: '5000' then 3 gives '50003', past the 10000 limit, so the box shows '3'
            ' alone.
            If TextBox1.Text > 10000 Then TextBox1.Text = "3"
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "3"
            If TextBox2.Text > 10000 Then TextBox2.Text = "3"
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "3"
            If TextBox3.Text > 10000 Then TextBox3.Text = "3"
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "3"
            If TextBox4b.Text > 10000 Then TextBox4b.Text = "3"
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "3"
            If TextBox5.Text > 10000 Then TextBox5.Text = "3"
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "3"
            If TextBox6.Text > 10000 Then TextBox6.Text = "3"
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "3"
            If TextBox7b.Text > 10000 Then TextBox7b.Text = "3"
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "3"
            If TextBox8.Text > 10000 Then TextBox8.Text = "3"
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "3"
            If TextBox9.Text > 10000 Then TextBox9.Text = "3"
            textbox9Value = TextBox9.Text
        End If
    End Sub

    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        ' Digit-4 key; only the focused box changes.
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "4"
            ' Example: '2500' then 4 gives '25004', past 10000, so the box restarts at '4'; '250'
            ' then 4 gives '2504' and is kept.
            If TextBox1.Text > 10000 Then TextBox1.Text = "4"
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "4"
            If TextBox2.Text > 10000 Then TextBox2.Text = "4"
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "4"
            If TextBox3.Text > 10000 Then TextBox3.Text = "4"
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "4"
            If TextBox4b.Text > 10000 Then TextBox4b.Text = "4"
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "4"
            If TextBox5.Text > 10000 Then TextBox5.Text = "4"
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "4"
            If TextBox6.Text > 10000 Then TextBox6.Text = "4"
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "4"
            If TextBox7b.Text > 10000 Then TextBox7b.Text = "4"
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "4"
            If TextBox8.Text > 10000 Then TextBox8.Text = "4"
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "4"
            If TextBox9.Text > 10000 Then TextBox9.Text = "4"
            textbox9Value = TextBox9.Text
        End If
    End Sub
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        ' Digit-5 key, built the same way as the other digit keys.
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "5"
            ' Example: a box showing '0' then 5 gives '05'. That is under the limit, so the text
            ' keeps its leading zero while the mirror below holds 5.
            If TextBox1.Text > 10000 Then TextBox1.Text = "5"
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "5"
            If TextBox2.Text > 10000 Then TextBox2.Text = "5"
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "5"
            If TextBox3.Text > 10000 Then TextBox3.Text = "5"
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "5"
            If TextBox4b.Text > 10000 Then TextBox4b.Text = "5"
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "5"
            If TextBox5.Text > 10000 Then TextBox5.Text = "5"
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "5"
            If TextBox6.Text > 10000 Then TextBox6.Text = "5"
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "5"
            If TextBox7b.Text > 10000 Then TextBox7b.Text = "5"
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "5"
            If TextBox8.Text > 10000 Then TextBox8.Text = "5"
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "5"
            If TextBox9.Text > 10000 Then TextBox9.Text = "5"
            textbox9Value = TextBox9.Text
        End If
    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        ' Digit-6 key. The blocks are independent tests, but only one box has focus at a time, so
        ' at most one of them acts.
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "6"
            ' Example: '8000' then 6 gives '80006', over 10000, so the box shows '6'.
            If TextBox1.Text > 10000 Then TextBox1.Text = "6"
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "6"
            If TextBox2.Text > 10000 Then TextBox2.Text = "6"
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "6"
            If TextBox3.Text > 10000 Then TextBox3.Text = "6"
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "6"
            If TextBox4b.Text > 10000 Then TextBox4b.Text = "6"
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "6"
            If TextBox5.Text > 10000 Then TextBox5.Text = "6"
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "6"
            If TextBox6.Text > 10000 Then TextBox6.Text = "6"
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "6"
            If TextBox7b.Text > 10000 Then TextBox7b.Text = "6"
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "6"
            If TextBox8.Text > 10000 Then TextBox8.Text = "6"
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "6"
            If TextBox9.Text > 10000 Then TextBox9.Text = "6"
            textbox9Value = TextBox9.Text
        End If
    End Sub

    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        ' Digit-7 key; the mirror assignment converts the text to Integer, so each box's field
        ' matches the box after the press.
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "7"
            ' Example: '10000' then 7 gives '100007', so the box restarts at '7'.
            If TextBox1.Text > 10000 Then TextBox1.Text = "7"
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "7"
            If TextBox2.Text > 10000 Then TextBox2.Text = "7"
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "7"
            If TextBox3.Text > 10000 Then TextBox3.Text = "7"
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "7"
            If TextBox4b.Text > 10000 Then TextBox4b.Text = "7"
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "7"
            If TextBox5.Text > 10000 Then TextBox5.Text = "7"
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "7"
            If TextBox6.Text > 10000 Then TextBox6.Text = "7"
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "7"
            If TextBox7b.Text > 10000 Then TextBox7b.Text = "7"
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "7"
            If TextBox8.Text > 10000 Then TextBox8.Text = "7"
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "7"
            If TextBox9.Text > 10000 Then TextBox9.Text = "7"
            textbox9Value = TextBox9.Text
        End If
    End Sub

    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        ' Digit-8 key; when no box holds focus, none of the blocks runs and only clrcounter is
        ' reset.
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "8"
            ' Example: '999' then 8 gives '9998', under 10000, and is kept.
            If TextBox1.Text > 10000 Then TextBox1.Text = "8"
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "8"
            If TextBox2.Text > 10000 Then TextBox2.Text = "8"
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "8"
            If TextBox3.Text > 10000 Then TextBox3.Text = "8"
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "8"
            If TextBox4b.Text > 10000 Then TextBox4b.Text = "8"
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "8"
            If TextBox5.Text > 10000 Then TextBox5.Text = "8"
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "8"
            If TextBox6.Text > 10000 Then TextBox6.Text = "8"
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "8"
            If TextBox7b.Text > 10000 Then TextBox7b.Text = "8"
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "8"
            If TextBox8.Text > 10000 Then TextBox8.Text = "8"
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "8"
            If TextBox9.Text > 10000 Then TextBox9.Text = "8"
            textbox9Value = TextBox9.Text
        End If
    End Sub

    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        ' Digit-9 key, the same pattern as the other digits.
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "9"
            ' Example: '1234' then 9 gives '12349', over the limit, so the box restarts at '9'.
            If TextBox1.Text > 10000 Then TextBox1.Text = "9"
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "9"
            If TextBox2.Text > 10000 Then TextBox2.Text = "9"
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "9"
            If TextBox3.Text > 10000 Then TextBox3.Text = "9"
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "9"
            If TextBox4b.Text > 10000 Then TextBox4b.Text = "9"
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "9"
            If TextBox5.Text > 10000 Then TextBox5.Text = "9"
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "9"
            If TextBox6.Text > 10000 Then TextBox6.Text = "9"
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "9"
            If TextBox7b.Text > 10000 Then TextBox7b.Text = "9"
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "9"
            If TextBox8.Text > 10000 Then TextBox8.Text = "9"
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "9"
            If TextBox9.Text > 10000 Then TextBox9.Text = "9"
            textbox9Value = TextBox9.Text
        End If
    End Sub

    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        ' Zero key. On an empty box it produces '0', and later digits append after that zero in
        ' the text.
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "0"
            ' Example: '1000' then 0 gives '10000', equal to the limit, so it is kept; a further 0
            ' gives '100000', so the box restarts at '0'.
            If TextBox1.Text > 10000 Then TextBox1.Text = "0"
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "0"
            If TextBox2.Text > 10000 Then TextBox2.Text = "0"
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "0"
            If TextBox3.Text > 10000 Then TextBox3.Text = "0"
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "0"
            If TextBox4b.Text > 10000 Then TextBox4b.Text = "0"
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "0"
            If TextBox5.Text > 10000 Then TextBox5.Text = "0"
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "0"
            If TextBox6.Text > 10000 Then TextBox6.Text = "0"
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "0"
            If TextBox7b.Text > 10000 Then TextBox7b.Text = "0"
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "0"
            If TextBox8.Text > 10000 Then TextBox8.Text = "0"
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "0"
            If TextBox9.Text > 10000 Then TextBox9.Text = "0"
            textbox9Value = TextBox9.Text
        End If
    End Sub

    '************************************************************************
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click

        ' A second clear press in a row, with no digit or focus change since the first, empties
        ' all nine boxes and their mirrors and returns focus to the first box.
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
            ' Once TextBox1 holds focus, its test below also runs and sets clrcounter back to 1,
            ' so the next clear press empties every box again.
            TextBox1.Focus()
        End If

        ' First clear press: empties only the focused box and arms clrcounter, so a second press
        ' right after reaches the all-boxes branch above.
        If TextBox1.Focused = True Then
            TextBox1.Text = "" : textbox1Value = 0
            clrcounter = 1
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = "" : textbox2Value = 0
            clrcounter = 1
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = "" : textbox3Value = 0
            clrcounter = 1
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = "" : textbox4bValue = 0
            clrcounter = 1
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = "" : textbox5Value = 0
            clrcounter = 1
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = "" : textbox6Value = 0
            clrcounter = 1
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = "" : textbox7bValue = 0
            clrcounter = 1
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = "" : textbox8Value = 0
            clrcounter = 1
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = "" : textbox9Value = 0
            clrcounter = 1
        End If
    End Sub

    '******************************************************************
    Private Sub TextBox1_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        ' Entering a box cancels a pending all-boxes clear, so in the new box the first clear
        ' press again empties only that box.
        clrcounter = 0
    End Sub

    Private Sub TextBox2_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus
        ' Also runs when the next-box key, a save or an emptying of the check box moves focus by
        ' code, so those actions cancel a pending clear too.
        clrcounter = 0
    End Sub

    Private Sub TextBox3_focued(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.GotFocus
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

    '******************************************************************
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' Guards against moving more than once. After TextBox2.Focus() the second box is focused,
        ' so without the flag its own test would fire next and focus would run round the whole
        ' ring in one press.
        Dim focusMoved As Integer = 0
        ' Order of travel is 1, 2, 3, 4b, 5, 6, 7b, 8, 9; if no box has focus, nothing moves.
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
        If TextBox9.Focused = True And focusMoved = 0 Then
            ' Wraps from the last box back to the first, so repeated presses cycle through the
            ' boxes.
            TextBox1.Focus()
            focusMoved = 1
        End If
    End Sub

    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        ' The save body runs only when no save is in progress; savecounter goes to 1 below and
        ' back to 0 at the end or when a database error is caught.
        If savecounter = 0 Then
            ' Blank boxes become '0' so the conversions below get a number. A blank line is
            ' therefore saved as zeros, and autofill later shows those zeros as blank boxes.
            If TextBox1.Text = "" Then TextBox1.Text = 0
            If TextBox2.Text = "" Then TextBox2.Text = 0
            If TextBox3.Text = "" Then TextBox3.Text = 0
            If TextBox4b.Text = "" Then TextBox4b.Text = 0
            If TextBox5.Text = "" Then TextBox5.Text = 0
            If TextBox6.Text = "" Then TextBox6.Text = 0
            If TextBox7b.Text = "" Then TextBox7b.Text = 0
            If TextBox8.Text = "" Then TextBox8.Text = 0
            If TextBox9.Text = "" Then TextBox9.Text = 0

            textbox1Value = TextBox1.Text
            textbox2Value = TextBox2.Text
            textbox3Value = TextBox3.Text
            textbox4bValue = TextBox4b.Text
            textbox5Value = TextBox5.Text
            textbox6Value = TextBox6.Text
            textbox7bValue = TextBox7b.Text
            textbox8Value = TextBox8.Text
            textbox9Value = TextBox9.Text
            savecounter = 1


            ' Line mapping: boxes 1, 2 and 3 give the set, weight and reps of the first row, 4b, 5
            ' and 6 the second, and 7b, 8 and 9 the third. Example: boxes showing 1, 135 and 10
            ' insert set_number 1, weight 135 and reps 10.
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

            ' DateTime.Today carries no time of day, so all saves made on one day store the same
            ' date value; autofill relies on this to group a day's rows by plain equality.
            workout_date = DateTime.Today

            Dim thisdate As Date = workout_date
            ' The user name and exercise are fixed strings, so every row written by this form
            ' carries the same name and the exercise 'Hack Squats', which autofill filters on.
            user_name = "xxx"
            thisexercise = "Hack Squats"
            Dim conn As SqlCeConnection = Nothing

            Try
                ' One connection serves all three inserts; it is opened once, just before the
                ' first insert runs.
                conn = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
                Dim cmd1 As SqlCeCommand = conn.CreateCommand()
                Dim cmd2 As SqlCeCommand = conn.CreateCommand()
                Dim cmd3 As SqlCeCommand = conn.CreateCommand()

                ' Each parameter is added in the column order of the insert, one per ? marker, and
                ' later looked up by name only to set its value.
                cmd1.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                cmd1.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                cmd1.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                cmd1.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                cmd1.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                cmd1.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                cmd1.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                cmd1.Parameters("user_name").Value = user_name
                cmd1.Parameters("date").Value = workout_date
                cmd1.Parameters("exercise").Value = thisexercise
                cmd1.Parameters("set_number").Value = exSet1
                cmd1.Parameters("weight").Value = exWeight1
                cmd1.Parameters("reps").Value = exReps1
                ' Opened after the first command is set up and just before it executes; cmd2 and
                ' cmd3 then run on the same open connection.
                conn.Open()
                ' The three inserts run one after another with no transaction, so a failure in the
                ' second or third leaves the rows already written in the table.
                cmd1.ExecuteNonQuery()

                ' Second row: the same statement and parameter layout as the first, bound to the
                ' second line's values.
                cmd2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                cmd2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                cmd2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                cmd2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                cmd2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                cmd2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                cmd2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                cmd2.Parameters("user_name").Value = user_name
                cmd2.Parameters("date").Value = workout_date
                cmd2.Parameters("exercise").Value = thisexercise
                cmd2.Parameters("set_number").Value = exSet2
                cmd2.Parameters("weight").Value = exWeight2
                cmd2.Parameters("reps").Value = exReps2

                cmd2.ExecuteNonQuery()

                ' Third row, from boxes 7b, 8 and 9, inserted last among this save's rows.
                cmd3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                cmd3.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                cmd3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                cmd3.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                cmd3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                cmd3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                cmd3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                cmd3.Parameters("user_name").Value = user_name
                cmd3.Parameters("date").Value = workout_date
                cmd3.Parameters("exercise").Value = thisexercise
                cmd3.Parameters("set_number").Value = exSet3
                cmd3.Parameters("weight").Value = exWeight3
                cmd3.Parameters("reps").Value = exReps3
                cmd3.ExecuteNonQuery()

            Catch ex As SqlCeException
                ' Only SqlCeException is caught. The message includes the database's own text,
                ' savecounter is released so the save can be tried again, and the boxes keep their
                ' values. Exit Sub still runs the Finally block first.
                MsgBox("Your " & thisexercise & " sets could not be saved. " & ex.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                savecounter = 0
                Exit Sub
            Finally
                ' Closes the connection after both success and a caught error, but only if it
                ' reached the open state.
                If conn.State = ConnectionState.Open Then
                    conn.Close()
                End If
            End Try

            Dim results As MsgBoxResult

            ' Both answers empty the boxes and their mirrors: Yes keeps the form for another three
            ' lines, and No hides it.
            results = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")
            If results = MsgBoxResult.Yes Then
                TextBox1.Text = "" : textbox1Value = 0
                TextBox2.Text = "" : textbox2Value = 0
                TextBox3.Text = "" : textbox3Value = 0
                TextBox4b.Text = "" : textbox4bValue = 0
                TextBox5.Text = "" : textbox5Value = 0
                TextBox6.Text = "" : textbox6Value = 0
                TextBox7b.Text = "" : textbox7bValue = 0
                TextBox8.Text = "" : textbox8Value = 0
                TextBox9.Text = "" : textbox9Value = 0
                ' Unchecking raises CheckStateChanged only if the box was checked; its handler
                ' then takes the emptying branch and resets checkboxcounter to 0, so the next tick
                ' autofills again.
                CheckBox1.CheckState = CheckState.Unchecked
                TextBox1.Focus()
            End If
            If results = MsgBoxResult.No Then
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
                ' Hidden rather than closed, so the form object and its fields stay alive and can
                ' be shown again.
                Me.Hide()
            End If
            ' Released after either answer so the next save press runs.
            savecounter = 0
        End If

    End Sub

    Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        ' The branch follows the count of changes, not whether the box is now checked. A value of
        ' 0 fills the boxes from the database and becomes 1, and a value of 1 empties all nine
        ' boxes and goes back to 0.
        If checkboxcounter = 0 Then
            ' autofill writes the nine boxes but not their mirrors, which keep their earlier
            ' values until the next digit press or save; the save reads the boxes again anyway.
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
            ' Focus returns to the first box so keypad entry can start over.
            TextBox1.Focus()
            checkboxcounter = 0
        End If

    End Sub


    ''' <summary>
    ''' Fills the nine boxes with the three rows of the last save for this exercise, taken from
    ''' the newest date only. Any user's rows can match.
    ''' </summary>
    Public Sub autofill()
        ' Numbers the rows read, 1 for the newest; it picks which line a row fills, and if it is
        ' still 1 after the loop, no row was read.
        Dim counter As Integer = 1
        Dim lastdate As Date
        ' Sets the filter here rather than relying on a save having run first.
        thisexercise = "Hack Squats"
        ' Boxes and line fields are emptied before the query, so values from an earlier fill never
        ' mix with the new result.
        TextBox1.Text = "" : TextBox2.Text = "" : TextBox3.Text = ""
        TextBox4b.Text = "" : TextBox5.Text = "" : TextBox6.Text = ""
        TextBox7b.Text = "" : TextBox8.Text = "" : TextBox9.Text = ""
        SET1 = 0 : WEIGHT1 = 0 : REPS1 = 0
        SET2 = 0 : WEIGHT2 = 0 : REPS2 = 0
        SET3 = 0 : WEIGHT3 = 0 : REPS3 = 0


        ' A new connection to the same database file the save writes, opened and closed within
        ' this call.
        Dim CN As SqlCeConnection = New _
        SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        CN.Open()
        Dim sSQL As String
        ' Rows saved from blank boxes, all zeros, are read too, so each save is three rows.
        sSQL = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        sSQL += "(exercise = ?"

        ' Newest date first, then descending exercise_id within a date, so the last save comes
        ' first, its third line first. Example: two saves today show only the second one, and
        ' yesterday's sets are not shown.
        sSQL += ")  ORDER BY date DESC,exercise_id DESC"

        ' The exercise name is passed as a parameter rather than built into the SQL text.
        Dim CMD As New SqlCeCommand(sSQL, CN)
        CMD.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        CMD.Parameters("exercise").Value = thisexercise
        Dim DR As SqlCeDataReader = CMD.ExecuteReader
        ' Only the first three rows of the newest date are kept, the third line first.
        While DR.Read
            ' The first row fixes the date to match. Saves store today's date with no time, so
            ' equality picks out exactly one day's rows.
            If counter = 1 Then lastdate = CDate(DR("date"))
            ' Stops reading at the first older date; on the newest date, rows after the third are
            ' still read but fill nothing.
            If CDate(DR("date")) <> lastdate Then Exit While

            ' Rows fill the lines in reverse order. Example: a save of lines (1,100,10), (2,110,8)
            ' and (3,120,6) read back newest first puts (3,120,6) into boxes 7b, 8 and 9 and
            ' (1,100,10) into boxes 1, 2 and 3, so the screen matches the order of entry.
            If counter = 3 Then
                SET1 = CType(DR("set_number"), Integer)
                WEIGHT1 = CType(DR("weight"), Integer)
                REPS1 = CType(DR("reps"), Integer)
            ElseIf counter = 2 Then
                SET2 = CType(DR("set_number"), Integer)
                WEIGHT2 = CType(DR("weight"), Integer)
                REPS2 = CType(DR("reps"), Integer)
            ElseIf counter = 1 Then
                SET3 = CType(DR("set_number"), Integer)
                WEIGHT3 = CType(DR("weight"), Integer)
                REPS3 = CType(DR("reps"), Integer)
            End If
            counter = counter + 1
        End While
        ' Reader and connection are closed before the boxes are written; nothing here catches a
        ' database error, so a failed open or read leaves the method with the boxes empty.
        DR.Close()
        CN.Close()

        ' The message appears only when no row was read. The boxes are still written below and
        ' show as blank.
        If counter = 1 Then

            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
        End If

        ' Assigning the integer writes its digits, and the comparison turns the text back into a
        ' number, so a stored 0 shows as an empty box. Example: SET1 = 0 leaves box 1 blank, and
        ' WEIGHT1 = 135 shows '135'.
        TextBox1.Text = SET1 : If TextBox1.Text = 0 Then TextBox1.Text = ""
        TextBox2.Text = WEIGHT1 : If TextBox2.Text = 0 Then TextBox2.Text = ""
        TextBox3.Text = REPS1 : If TextBox3.Text = 0 Then TextBox3.Text = ""

        ' With only two rows for the newest date, the first line stays 0 and blank; with one row,
        ' only the third line is filled.
        TextBox4b.Text = SET2 : If TextBox4b.Text = 0 Then TextBox4b.Text = ""
        TextBox5.Text = WEIGHT2 : If TextBox5.Text = 0 Then TextBox5.Text = ""
        TextBox6.Text = REPS2 : If TextBox6.Text = 0 Then TextBox6.Text = ""

        ' The newest row read lands here, in the last line of boxes.
        TextBox7b.Text = SET3 : If TextBox7b.Text = 0 Then TextBox7b.Text = ""
        TextBox8.Text = WEIGHT3 : If TextBox8.Text = 0 Then TextBox8.Text = ""
        TextBox9.Text = REPS3 : If TextBox9.Text = 0 Then TextBox9.Text = ""

    End Sub

End Class
