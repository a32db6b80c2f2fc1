' A keypad-driven entry sheet for one exercise: nine text boxes hold three lines of set number,
' weight and reps, and tapped picture boxes fill them instead of typing. Ten picture boxes each
' append one digit to the focused box. One moves focus around a fixed ring, one clears the focused
' box on a first press and all boxes on a second, and one saves. The save handler re-reads every
' box and inserts three rows into the workout_ppc table of a SQL Server Compact file. The check
' box alternately loads the newest date's rows for this exercise through autofill and clears the
' boxes. clrcounter carries the two-press clear between clicks, and checkboxcounter carries the
' load/clear toggle.
Imports System.Data
Imports System.Data.SqlServerCe

Public Class Hyperextensions_Sheet

    ''' <summary>
    ''' Runs the message loop with a new sheet as the main form, so Application.Run returns when
    ''' that form closes.
    ''' </summary>
    Public Shared Sub Main()

        Application.Run(New Hyperextensions_Sheet)

    End Sub
    ''' <summary>
    ''' Holds 0 or 1. A value of 1 means the last clear press emptied the focused box and no digit
    ''' press or focus change has happened since. The next clear press then empties all nine boxes.
    ''' </summary>
    Private clrcounter As Integer = 0
    ''' <summary>
    ''' Guards the save handler against re-entry while a save is running. It is 0 at every other
    ''' time.
    ''' </summary>
    Private savecounter As Integer = 0
    ''' <summary>
    ''' These values are set inside the save handler just before the insert commands are built.
    ''' Autofill also sets thisexercise itself before using it.
    ''' </summary>
    Private user_name As String
    Private workout_date As Date
    Private thisexercise As String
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
    ''' Any Workout Wizard form already held in formTracker is closed before a new one replaces it.
    ''' The reference therefore always ends up on a freshly created, shown form. This sheet stays as
    ''' it is.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        'Display Workout Wizard form
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub

    Private Sub Hyperextensions_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        TextBox1.Focus()

    End Sub

    ''' <summary>
    ''' These are integer mirrors of the nine boxes, kept up to date by the digit, clear and check
    ''' box handlers. Autofill writes only the Text of each box, so the save handler reads the text
    ''' again rather than trusting these fields.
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
    ''' Appends the digit 1 to whichever of the nine boxes has focus. It then stores the new number
    ''' in that box's mirror field.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Any digit press disarms a pending clear-all, so the next clear press only empties the
        ' focused box.
        clrcounter = 0
        ' Each box is tested on its own. With no box focused, the click changes nothing beyond
        ' clrcounter.
        If TextBox1.Focused = True Then
            ' Both operands are strings, so + concatenates: "" becomes "1", and "23" becomes
            ' "231".
            TextBox1.Text = TextBox1.Text + "1"
            ' The text is compared with 10000 as a number. Example: "1000" plus "1" gives "10001",
            ' which is over the limit, so the box restarts as "1". This keeps the value within 0
            ' to 10000.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If
            ' The text converts to Integer here. The limit above keeps it well inside Integer
            ' range.
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "1"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "1"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "1"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "1"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "1"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "1"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "1"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "1"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "1"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "1"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "1"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "1"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "1"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "1"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "1"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "1"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Same scheme as the digit-1 handler, appending 2.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "2"
            ' Example: "5000" plus "2" gives "50002", which exceeds 10000, so the box restarts at
            ' "2" and its mirror becomes 2.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "2"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "2"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "2"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "2"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "2"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "2"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "2"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "2"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "2"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "2"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "2"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "2"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "2"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "2"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "2"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "2"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "2"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Same scheme, appending 3.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "3"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "3"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "3"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "3"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "3"
            ' Example: weight "999" plus "3" gives "9993", which is kept, while "9993" plus "3"
            ' gives "99933", which restarts the box at "3".
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "3"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "3"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "3"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "3"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "3"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "3"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "3"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "3"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "3"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "3"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "3"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "3"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "3"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Same scheme, appending 4.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "4"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "4"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "4"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "4"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "4"
            ' A reps box of "12" becomes "124". Only a sixth digit, or a fifth digit on a value of
            ' 1001 or more, triggers the restart.
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "4"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "4"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "4"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "4"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "4"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "4"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "4"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "4"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "4"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "4"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "4"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "4"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "4"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Same scheme, appending 5.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "5"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "5"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "5"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "5"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "5"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "5"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "5"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "5"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "5"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "5"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "5"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "5"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "5"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "5"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "5"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "5"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "5"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "5"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Same scheme, appending 6.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "6"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "6"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "6"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "6"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "6"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "6"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "6"
            ' "9999" plus "6" gives "99996", which is over 10000, so the box restarts at "6".
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "6"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "6"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "6"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "6"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "6"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "6"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "6"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "6"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "6"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "6"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "6"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Same scheme, appending 7.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "7"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "7"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "7"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "7"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "7"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "7"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "7"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "7"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "7"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "7"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "7"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "7"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "7"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "7"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "7"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "7"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "7"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "7"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Same scheme, appending 8.
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "8"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "8"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "8"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "8"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "8"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "8"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "8"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "8"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "8"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "8"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "8"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "8"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "8"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "8"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "8"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "8"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "8"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "8"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Same scheme, appending 9.
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "9"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "9"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "9"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "9"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "9"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "9"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "9"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "9"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "9"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "9"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "9"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "9"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "9"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "9"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "9"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "9"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "9"
            ' "1234" plus "9" gives "12349", so the last reps box restarts at "9".
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "9"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Same scheme, appending 0.
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            ' On an empty box this gives "0". A leading zero such as "05" stays in the text, but
            ' the mirror reads 5.
            TextBox1.Text = TextBox1.Text + "0"
            ' A zero overflows only a value above 1000. "1000" plus "0" gives exactly 10000, which
            ' is kept, while "1001" plus "0" gives "10010", which resets the box to "0".
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "0"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "0"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "0"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "0"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "0"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "0"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "0"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "0"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "0"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "0"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "0"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "0"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "0"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "0"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "0"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "0"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "0"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' This is a two-press clear. The first press empties the focused box and arms clrcounter. A
    ''' second press with no digit or focus change in between empties all nine boxes.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        ' A second press in a row clears every box and its mirror, not just the focused one.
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
            TextBox1.Focus()
        End If
        ' On a first press, only the focused box is emptied and its mirror zeroed. With no box
        ' focused, nothing is cleared.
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
    ''' Moving focus to another box disarms the clear-all. Two clear presses on different boxes
    ''' therefore empty each box rather than all nine.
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
    ''' Moves focus one step along the ring 1, 2, 3, 4b, 5, 6, 7b, 8, 9 and then back to 1.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' The flag makes each click advance only once. After TextBox1.Focus(), TextBox2 can report
        ' Focused, and without the flag every later check would fire in turn down the chain.
        Dim notified As Integer = 0
        If TextBox1.Focused = True And notified = 0 Then
            TextBox2.Focus()
            notified = 1
        End If

        If TextBox2.Focused = True And notified = 0 Then
            TextBox3.Focus()
            notified = 1
        End If

        If TextBox3.Focused = True And notified = 0 Then
            TextBox4b.Focus()
            notified = 1
        End If

        If TextBox4b.Focused = True And notified = 0 Then
            TextBox5.Focus()
            notified = 1
        End If

        If TextBox5.Focused = True And notified = 0 Then
            TextBox6.Focus()
            notified = 1
        End If

        If TextBox6.Focused = True And notified = 0 Then
            TextBox7b.Focus()
            notified = 1
        End If

        If TextBox7b.Focused = True And notified = 0 Then
            TextBox8.Focus()
            notified = 1
        End If

        If TextBox8.Focused = True And notified = 0 Then
            TextBox9.Focus()
            notified = 1
        End If

        ' From the last reps box, focus wraps to the first set box. The GotFocus handler of the
        ' box that receives focus also disarms the clear-all.
        If TextBox9.Focused = True And notified = 0 Then
            TextBox1.Focus()
            notified = 1
        End If
    End Sub

    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        ' savecounter is 1 only while a save is running, from the reading of the boxes on, and a
        ' Click raised while it is 1 does nothing. Both message box answers lead to the reset at
        ' the end.
        If savecounter = 0 Then
            ' Blank boxes become "0" so the Integer conversions below do not fail on an empty
            ' string. An unused line is saved as zeros.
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
            ' The text is read again here, so the saved values match what is on screen, including
            ' values placed by autofill, which leaves the mirrors untouched.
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

            'Add values to table in database
            workout_date = Date.Today
            ' Every row written here carries this fixed user_name.
            user_name = "xxx"
            ' Autofill filters on this exercise string, so the two must match for saved rows to be
            ' found again.
            thisexercise = "Hyperextensions"
            Dim connection As SqlCeConnection = Nothing
            ' Each save always writes exactly three rows, one per set row, whether or not all
            ' three were filled. A SqlCeException stops the inserts at the failing row and goes no
            ' further than this Try. The inserts run outside a transaction, so rows already
            ' written stay, but the saved message below is not shown and the sheet is kept.
            Try
                ' The connection is opened only after command1's parameters are set. Commands 2
                ' and 3 then reuse it while it stays open.
                connection = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
                Dim command1 As SqlCeCommand = connection.CreateCommand
                Dim command2 As SqlCeCommand = connection.CreateCommand
                Dim command3 As SqlCeCommand = connection.CreateCommand
                ' The ? markers are bound by position, so parameters must be added in the column
                ' list's order: user_name, date, exercise, set_number, weight, reps. The names
                ' given to each parameter serve the lookups below.
                command1.CommandText = "Insert Into workout_ppc" & _
                    "(user_name,date,exercise,set_number,weight,reps) " & _
                    "Values (?,?,?,?,?,?)"
                ' NChar sizes the text parameters: 30 characters for the user name and 35 for the
                ' exercise, matching autofill's exercise parameter.
                command1.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                command1.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                command1.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                command1.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                command1.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                command1.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                command1.Parameters("user_name").Value = user_name
                ' Date.Today has no time part. All sets saved on one day share one date value, and
                ' autofill tells two saves on the same day apart by exercise_id.
                command1.Parameters("date").Value = workout_date
                command1.Parameters("exercise").Value = thisexercise
                ' set_number stores whatever was entered in the set box. It is not derived from
                ' the line's position.
                command1.Parameters("set_number").Value = exSet1
                command1.Parameters("weight").Value = exWeight1
                command1.Parameters("reps").Value = exReps1

                connection.Open()
                command1.ExecuteNonQuery()

                command2.CommandText = "Insert Into workout_ppc" & _
                    "(user_name,date,exercise,set_number,weight,reps) " & _
                        "Values (?,?,?,?,?,?)"
                command2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                command2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                command2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                command2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                command2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                command2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                command2.Parameters("user_name").Value = user_name
                command2.Parameters("date").Value = workout_date
                command2.Parameters("exercise").Value = thisexercise
                command2.Parameters("set_number").Value = exSet2
                command2.Parameters("weight").Value = exWeight2
                command2.Parameters("reps").Value = exReps2
                command2.ExecuteNonQuery()

                command3.CommandText = "Insert Into workout_ppc" & _
                    "(user_name,date,exercise,set_number,weight,reps) " & _
                        "Values (?,?,?,?,?,?)"
                command3.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                command3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                command3.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                command3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                command3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                command3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                command3.Parameters("user_name").Value = user_name
                command3.Parameters("date").Value = workout_date
                command3.Parameters("exercise").Value = thisexercise
                command3.Parameters("set_number").Value = exSet3
                command3.Parameters("weight").Value = exWeight3
                command3.Parameters("reps").Value = exReps3
                command3.ExecuteNonQuery()
            Catch sqlError As SqlCeException
                ' The message names the exercise and passes on the SqlCe error text. Resetting
                ' savecounter lets another save press through with the boxes unchanged.
                MsgBox("Your " & thisexercise & " sets could not be saved. " & sqlError.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                savecounter = 0
                Exit Sub
            Finally
                ' This runs both on success and after the Catch's Exit Sub, so the file is closed
                ' either way.
                If connection.State = Data.ConnectionState.Open Then
                    connection.Close()
                End If
            End Try

            Dim x As Microsoft.VisualBasic.MsgBoxResult
            ' This is reached only after all three inserts succeed.
            x = MsgBox("Your " & thisexercise & _
                       " sets have been saved. Will you be adding more sets for this exercise?", _
                        MsgBoxStyle.YesNo, "Workout Wizard")
            If x = MsgBoxResult.Yes Then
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
                ' Unchecking raises CheckStateChanged only if the box was checked. That run takes
                ' the handler's clearing branch and returns checkboxcounter to 0, keeping the
                ' toggle in step with the box.
                CheckBox1.CheckState = CheckState.Unchecked
                TextBox1.Focus()
            End If
            If x = MsgBoxResult.No Then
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
                ' No performs the same reset and then hides the sheet. Hiding does not close it,
                ' so the instance and its fields remain for the next Show.
                Me.Hide()
            End If
            ' Returning to 0 after either answer lets the next save press through.
            savecounter = 0
        End If
    End Sub

    ''' <summary>
    ''' Alternates between 0 and 1 with each CheckBox1 state change: 0 means the next change loads,
    ''' and 1 means the next change clears. It counts changes and does not read CheckState, so it
    ''' matches the box only if the box starts unchecked with the counter at 0.
    ''' </summary>
    Private checkboxcounter As Integer = 0
    ''' <summary>
    ''' Rows read by autofill. Slot n holds line n of the last save.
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

    Private Sub CheckBox1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        If checkboxcounter = 0 Then
            ' On a load, the boxes are filled first and the counter then moves to 1, so the
            ' following change clears them.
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
            TextBox1.Focus()
            checkboxcounter = 0
        End If
    End Sub

    ''' <summary>
    ''' Fills the three set rows from the most recent date's saved entries for this exercise, for
    ''' any user_name.
    ''' </summary>
    Public Sub autofill()
        Dim connection As SqlCeConnection
        Dim selectCommand As SqlCeCommand
        Dim reader As SqlCeDataReader
        Dim ex_selected As String
        ' Numbers the rows as they are read and picks the slot each row fills.
        Dim counter As Integer = 1
        Dim lastdate As Date

        ' Set here as well so autofill works even before any save has run.
        thisexercise = "Hyperextensions"

        ' The boxes and slots are emptied first, so a slot with no matching row shows blank rather
        ' than an old value.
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


        connection = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        connection.Open()
        ' Rows are ordered newest date first, then newest row first within a date, so the last
        ' save comes first, its third line first. Blank set rows, saved as zeros, are read too.
        ex_selected = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        ex_selected = ex_selected & "(exercise = ?"
        ex_selected = ex_selected & ") " & " ORDER BY date DESC,exercise_id DESC"
        selectCommand = New SqlCeCommand(ex_selected, connection)
        ' The exercise name is passed as a parameter sized like the insert's NChar(35).
        selectCommand.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        selectCommand.Parameters("exercise").Value = thisexercise
        reader = selectCommand.ExecuteReader()
        ' Only the first three rows of the newest date are used, the last save's third line
        ' first. If it has fewer than three rows, the remaining slots stay blank.
        While reader.Read()
            ' The first, newest row sets lastdate, and every later row is compared with it. The
            ' loop ends at the first row from an older date.
            If counter = 1 Then lastdate = CDate(reader("date"))
            If CDate(reader("date")) <> lastdate Then Exit While
            If counter = 3 Then
                SET1 = reader("set_number")
                WEIGHT1 = reader("weight")
                REPS1 = reader("reps")

            ElseIf counter = 2 Then
                SET2 = reader("set_number")
                WEIGHT2 = reader("weight")
                REPS2 = reader("reps")

            ElseIf counter = 1 Then
                SET3 = reader("set_number")
                WEIGHT3 = reader("weight")
                REPS3 = reader("reps")
            End If

            ' The counter keeps growing past 3 on further same-date rows, but those rows are
            ' skipped.
            counter += 1
        End While
        reader.Close()
        connection.Close()

        ' counter is still 1 only when no row was read.
        If counter = 1 Then
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
        End If

        ' Zeros display as blanks. Each Integer goes into Text as a string and is compared with 0
        ' numerically, so lines saved as zeros come back empty. A genuine 0 weight also shows
        ' blank.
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

        ' Slot 2 feeds the line-2 boxes 4b, 5 and 6, and slot 3 below feeds 7b, 8 and 9, matching
        ' the order the save handler writes them.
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
        ' The mirror fields are not updated here. A digit press appends to the shown text, and a
        ' save re-reads every box, so both still see the loaded values.
        TextBox9.Text = REPS3
        If TextBox9.Text = 0 Then
            TextBox9.Text = ""
        End If
    End Sub

End Class
