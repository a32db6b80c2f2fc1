' Runs a worksheet form for logging one exercise as three lines of set number, weight and reps,
' entered in a grid of nine text boxes through picture boxes that act as a numeric keypad and
' stored as rows in a SQL Server Compact database file. The keypad, Clear, Next and Save handlers
' all act on whichever grid box holds the focus, and each keeps an integer copy of a box in the
' matching textboxNValue field. Clear works in two stages tracked by clrcounter, and any digit
' press or focus change resets it. Save turns blank boxes into zeros and writes one row per grid
' line, dated today. It then either clears the grid for more sets or hides the form. Changing
' CheckBox1 alternately fills the grid through autofill from the newest day's rows for this
' exercise and clears it again.
Imports System.Data.SqlServerCe

Public Class Dumbbell_Wrist_Curls_Sheet

#Region " Worksheet variables "

    ''' <summary>
    ''' Entry point that runs a new worksheet inside Application.Run, so the message loop lasts as
    ''' long as that form stays open; hiding it on Save does not close it.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New Dumbbell_Wrist_Curls_Sheet())
    End Sub

    ''' <summary>
    ''' textbox1Value to textbox9Value hold the integer shown in the box of the same name. As Save
    ''' maps them, the grid lines are 1-2-3, 4b-5-6 and 7b-8-9, each line being set number, weight
    ''' and reps. Digit, Clear and Save handlers keep these in step with the text, and Save converts
    ''' the text again before storing.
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
    ''' clrcounter is 1 after a Clear press has emptied the focused box with no digit press or focus
    ''' change since; a Clear press while it is 1 empties the whole grid.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' savecounter guards the Save handler as its note explains; it starts at 0 so the first press
    ''' is accepted.
    ''' </summary>
    Dim savecounter As Integer = 0
    ''' <summary>
    ''' user_name, workout_date and thisexercise go into every row Save writes; thisexercise also
    ''' selects the rows autofill reads, so both methods must set the same text.
    ''' </summary>
    Dim user_name As String
    Dim workout_date As Date
    Dim thisexercise As String


    'vars for the exercise data being stored
    Dim exSet1 As Integer
    Dim exWeight1 As Integer
    Dim exReps1 As Integer
    Dim exSet2 As Integer
    Dim exWeight2 As Integer
    Dim exReps2 As Integer
    Dim exSet3 As Integer
    Dim exWeight3 As Integer
    Dim exReps3 As Integer

    'vars used in the Autofill procedure
    Dim checkboxcounter As Integer = 0
    ''' <summary>
    ''' SET1 to REPS3 stage the values autofill reads, grid line N taking SETN, WEIGHTN and REPSN;
    ''' autofill zeroes them first, and a zero is shown as a blank box. checkboxcounter above
    ''' decides whether a CheckBox1 change fills or clears the grid.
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

#End Region

#Region "Form Load Procedure"

    ''' <summary>
    ''' Shows a fresh WorkoutWizard form kept in formTracker.frmWorkoutWizard; the old instance is
    ''' closed before the reference is replaced, so it does not stay open behind the new one.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        ' The first press finds no form yet and only creates one; later presses go through the
        ' close-and-replace branch.
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub


    ''' <summary>
    ''' Gives the set box of the first grid line the focus, so keypad presses have a target without
    ''' a tap first.
    ''' </summary>
    Private Sub Dumbbell_Wrist_Curls_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Focus()
    End Sub
#End Region

#Region "PictureBox Clicked Events"

#Region " picture boxes 1 thru 10 0 on the number keypad"
    ''' <summary>
    ''' Each of the ten keypad handlers appends its digit to the focused grid box, restarts the box
    ''' with the lone digit if the result passes 10000, then stores the box's integer in the
    ''' matching field. One control holds the focus at a time, so at most one of the nine checks
    ''' matches, and none does when the focus is off the grid. The checks rely on the grid box
    ''' keeping the focus while a picture box is tapped.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' A digit press ends the two-stage clear, so the next Clear empties only the focused box.
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "1"
            ' Comparing the text with 10000 converts it to a number, so the box must hold digits
            ' only here. Example: "1000" plus "1" gives "10001", above 10000, so the box restarts
            ' as "1"; "999" plus "1" gives "9991" and is kept.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If
            ' The text converts to Integer, so the field matches the box after this press.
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

    ''' <summary>
    ''' The 2 key takes the same steps as the 1 key. Example: "5000" plus "2" gives "50002", above
    ''' 10000, so the box restarts as "2".
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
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

    ''' <summary>
    ''' The 3 key, same steps; an empty box becomes "3", and "125" becomes "1253", under the cap.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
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

    ''' <summary>
    ''' The 4 key, same steps; "2500" plus "4" gives "25004", so the box restarts as "4".
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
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

    ''' <summary>
    ''' The 5 key, same steps; a value filled in by autofill such as "12" becomes "125", because
    ''' digits are appended to whatever the box holds.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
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

    Private Sub PictureBox6_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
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

    Private Sub PictureBox7_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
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

    Private Sub PictureBox8_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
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

    Private Sub PictureBox9_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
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

    ''' <summary>
    ''' The 0 key, same steps. "1000" becomes "10000", which is not above 10000 and stays, so 10000
    ''' is the largest value a box keeps; "10000" would become "100000" and restart as "0".
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If TextBox1.Focused Then
            ' From an empty box the text becomes "0"; a later digit then gives text such as "05",
            ' which compares and converts as 5 while the box still shows the leading zero.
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

    'picturebox11 is used to move the focus to the next numeric entry boxes
    'pictureboxes 12 and 13 used for Clear and Save, respectively.
#End Region

#Region " picture box12 Clicked clear button"
    ''' <summary>
    ''' Two-stage clear. The first press empties only the focused box and sets clrcounter to 1. A
    ''' second press with no digit or focus change in between empties all nine boxes and moves the
    ''' focus to TextBox1. Example: TextBox5 holds "40"; Clear empties it, and Clear again empties
    ''' the grid.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox12.Click


        ' The full clear runs before the per-box checks. When TextBox1 takes the focus here, its
        ' check below also matches and leaves clrcounter at 1, so a further press clears the whole
        ' grid again.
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

        ' Per-box stage: empty the focused box, zero its field and arm the full clear. If
        ' clrcounter was 0 and no grid box has the focus, the press changes nothing.
        If TextBox1.Focused Then
            TextBox1.Text = ""
            textbox1Value = 0
            clrcounter = 1
        End If

        If TextBox2.Focused Then
            TextBox2.Text = ""
            textbox2Value = 0
            clrcounter = 1
        End If

        If TextBox3.Focused Then
            TextBox3.Text = ""
            textbox3Value = 0
            clrcounter = 1
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = ""
            textbox4bValue = 0
            clrcounter = 1
        End If

        If TextBox5.Focused Then
            TextBox5.Text = ""
            textbox5Value = 0
            clrcounter = 1
        End If

        If TextBox6.Focused Then
            TextBox6.Text = ""
            textbox6Value = 0
            clrcounter = 1
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = ""
            textbox7bValue = 0
            clrcounter = 1
        End If

        If TextBox8.Focused Then
            TextBox8.Text = ""
            textbox8Value = 0
            clrcounter = 1
        End If

        If TextBox9.Focused Then
            TextBox9.Text = ""
            textbox9Value = 0
            clrcounter = 1
        End If

    End Sub

    ''' <summary>
    ''' Every GotFocus handler resets clrcounter, so moving to another box, by a tap or by the Next
    ''' key, restarts the clear at its single-box stage.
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
#End Region

#Region " picture box11 advance to next textbox"
    ''' <summary>
    ''' Next key: moves the focus along the grid in the order 1, 2, 3, 4b, 5, 6, 7b, 8, 9 and back
    ''' to 1; nothing moves if no grid box has the focus.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' togglecounter limits each press to one move. Focus() makes the next box the focused one
        ' before the following check runs, so without the counter that check would match too. The
        ' focus would then run along the whole chain; from TextBox1 it would end back on TextBox1.
        Dim togglecounter As Integer = 0
        If TextBox1.Focused And togglecounter = 0 Then
            TextBox2.Focus()
            togglecounter = 1
        End If
        If TextBox2.Focused And togglecounter = 0 Then
            TextBox3.Focus()
            togglecounter = 1
        End If
        If TextBox3.Focused And togglecounter = 0 Then
            TextBox4b.Focus()
            togglecounter = 1
        End If
        If TextBox4b.Focused And togglecounter = 0 Then
            TextBox5.Focus()
            togglecounter = 1
        End If
        If TextBox5.Focused And togglecounter = 0 Then
            TextBox6.Focus()
            togglecounter = 1
        End If
        If TextBox6.Focused And togglecounter = 0 Then
            TextBox7b.Focus()
            togglecounter = 1
        End If
        If TextBox7b.Focused And togglecounter = 0 Then
            TextBox8.Focus()
            togglecounter = 1
        End If
        If TextBox8.Focused And togglecounter = 0 Then
            TextBox9.Focus()
            togglecounter = 1
        End If
        ' TextBox9 wraps to TextBox1 and closes the cycle.
        If TextBox9.Focused And togglecounter = 0 Then
            TextBox1.Focus()
            togglecounter = 1
        End If
    End Sub
#End Region

#Region " picture box13 Clicking SAVE"
    ''' <summary>
    ''' Save fills blanks with 0, converts the nine boxes, writes one row per grid line and then
    ''' asks whether more sets follow. Yes clears the grid for new entries. No clears it and hides
    ''' the form.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox13.Click

        ' savecounter is 1 from the reading of the box values to the end of the handler,
        ' including while the confirmation box is open, so a Save tap in that time is ignored.
        If savecounter = 0 Then
            'set the fields to 0 for blank fields in the worksheet
            If TextBox1.Text = "" Then
                ' Assigning the integer 0 puts the text "0" in the box, so the conversion below
                ' gets a number and the row stores 0 for that field; autofill later shows such
                ' zeros as blank boxes.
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


            'set the field values for this worksheet
            textbox1Value = TextBox1.Text
            textbox2Value = TextBox2.Text
            textbox3Value = TextBox3.Text
            textbox4bValue = TextBox4b.Text
            textbox5Value = TextBox5.Text
            textbox6Value = TextBox6.Text
            textbox7bValue = TextBox7b.Text
            textbox8Value = TextBox8.Text
            textbox9Value = TextBox9.Text
            ' savecounter is raised only after all nine texts have converted; a box holding
            ' non-digit text makes a conversion above throw while savecounter is still 0.
            savecounter = 1

            'set the local vars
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

            'insert date into exercise table
            workout_date = Date.Today
            ' Receives the answer from the Yes/No box shown after the inserts; only Yes and No can
            ' come back from that style.
            Dim yesno As Microsoft.VisualBasic.MsgBoxResult
            Dim saveDate As Date = workout_date
            ' The user name stored with each row is a fixed literal in this handler, not read from
            ' any input.
            user_name = "xxx"
            ' Must equal the text autofill searches for, or rows saved here would not be found
            ' there.
            thisexercise = "Dumbbell Wrist Curls"

            ' Declared before the Try so the Finally block can test and close it.
            Dim sqlCon As SqlCeConnection = Nothing

            ' The three inserts are separate statements with no transaction. A SqlCeException from
            ' one skips the inserts after it, while rows already written stay. The handler then
            ' reports the error and ends, leaving the grid as it was.
            Try
                ' The Data Source points at the same database file autofill opens with its own
                ' connection string.
                sqlCon = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
                Dim sqlCmdSet1 As SqlCeCommand = sqlCon.CreateCommand()
                Dim sqlCmdSet2 As SqlCeCommand = sqlCon.CreateCommand()
                Dim sqlCmdSet3 As SqlCeCommand = sqlCon.CreateCommand()
                ' The ? markers are positional: parameters bind in the order they are added, so
                ' that order must match the column list. The NChar sizes allow 30 characters for
                ' user_name and 35 for exercise; "Dumbbell Wrist Curls" is 20.
                sqlCmdSet1.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                sqlCmdSet1.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                sqlCmdSet1.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                sqlCmdSet1.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                sqlCmdSet1.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                sqlCmdSet1.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                sqlCmdSet1.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                sqlCmdSet1.Parameters("user_name").Value = user_name
                sqlCmdSet1.Parameters("date").Value = workout_date
                sqlCmdSet1.Parameters("exercise").Value = thisexercise
                sqlCmdSet1.Parameters("set_number").Value = exSet1
                sqlCmdSet1.Parameters("weight").Value = exWeight1
                sqlCmdSet1.Parameters("reps").Value = exReps1
                ' The connection opens once, just before the first insert, and the other two
                ' commands run on it while it stays open.
                sqlCon.Open()
                sqlCmdSet1.ExecuteNonQuery()

                sqlCmdSet2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                sqlCmdSet2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                sqlCmdSet2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                sqlCmdSet2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                sqlCmdSet2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                sqlCmdSet2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                sqlCmdSet2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                sqlCmdSet2.Parameters("user_name").Value = user_name
                sqlCmdSet2.Parameters("date").Value = workout_date
                sqlCmdSet2.Parameters("exercise").Value = thisexercise
                sqlCmdSet2.Parameters("set_number").Value = exSet2
                sqlCmdSet2.Parameters("weight").Value = exWeight2
                sqlCmdSet2.Parameters("reps").Value = exReps2
                sqlCmdSet2.ExecuteNonQuery()

                sqlCmdSet3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                sqlCmdSet3.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                sqlCmdSet3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                sqlCmdSet3.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                sqlCmdSet3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                sqlCmdSet3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                sqlCmdSet3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                sqlCmdSet3.Parameters("user_name").Value = user_name
                sqlCmdSet3.Parameters("date").Value = workout_date
                sqlCmdSet3.Parameters("exercise").Value = thisexercise
                sqlCmdSet3.Parameters("set_number").Value = exSet3
                sqlCmdSet3.Parameters("weight").Value = exWeight3
                sqlCmdSet3.Parameters("reps").Value = exReps3
                sqlCmdSet3.ExecuteNonQuery()

            Catch sqlEx As SqlCeException
                ' The message carries the database's error text. savecounter returns to 0 so Save
                ' can be pressed again, and Exit Sub skips the prompt below after the Finally
                ' block runs.
                MsgBox("Your " & thisexercise & " sets could not be saved. " & sqlEx.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                savecounter = 0
                Exit Sub
            Finally
                ' Runs on success and on a caught error alike; a connection that never reached the
                ' open state is left as it is.
                If sqlCon.State = ConnectionState.Open Then sqlCon.Close()
            End Try

            ' Reached only after all three inserts succeed.
            yesno = MsgBox("Your " & (thisexercise) & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")

            ' Yes: clear the grid for another round of sets and return the focus to the first box.
            If yesno = vbYes Then
                'rewrite screen, clear the fields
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
                ' Unchecking raises CheckStateChanged only when the box was checked. After a fill,
                ' checkboxcounter is 1, so that handler clears the grid again and sets the counter
                ' to 0, and the next check fills from history anew.
                CheckBox1.CheckState = CheckState.Unchecked

                TextBox1.Focus()
            End If
            ' No: the same clearing, then the form is hidden.
            If yesno = vbNo Then
                'clear the fields and hide the worksheet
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
                ' Hide keeps this instance in memory with its field values; it is not closed or
                ' disposed.
                Me.Hide()

            End If

            ' Reached on either answer, and lets the next Save press through.
            savecounter = 0

        End If
    End Sub
#End Region

#Region " Checkbox - EditPreviousExerciseSet"

    'this checkbox is used by the client to edit the previous event's workout data for any given exercise
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        ' checkboxcounter picks the branch, not the check state, so changes alternate: the first
        ' fills the grid from history, the next clears it, and the one after fills again. Example:
        ' checking fills and sets the counter to 1; unchecking clears and sets 0. autofill runs
        ' before the increment, so if it throws, the counter stays 0.
        If checkboxcounter = 0 Then
            Call autofill()
            'checkboxcounter prevents this event from running more than once per exercise.
            checkboxcounter = checkboxcounter + 1


        Else
            ' Clear branch: empties the grid and its fields, then sets the counter back to 0 so
            ' the next change fills again.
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
    ''' Fills the 3x3 grid from the last save's rows stored for this exercise. It opens its own
    ''' connection, and a database error here is not caught and leaves this method.
    ''' </summary>
    Public Sub autofill()
        'Captures previous event's workout data for the current exercise and 
        'displays it on the worksheet for the client to update.

        'uses exercise table and checks exercise=thisexercise, then finds the most recent
        'event (by date) and copies they data from that event for re-use.


        'sqlce connection/command variables
        Dim cmdRetrieveAllExerciseData As SqlCeCommand
        Dim sqlCon As SqlCeConnection
        Dim myReader As SqlCeDataReader

        ' i counts the rows read for the newest date, starting at 1. It chooses the grid line for
        ' each row, and it is still 1 after the loop only when no row was read.
        Dim i As Integer = 1
        Dim lastdate As Date
        ' The same text Save stores in the exercise column; the query matches on it.
        thisexercise = "Dumbbell Wrist Curls"

        'blank out the text entry boxes on screen, so that the data from previous will fill in.
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""
        ' Zeroed so that grid lines with no row show as blank when the grid is filled below.
        SET1 = 0 : WEIGHT1 = 0 : REPS1 = 0
        SET2 = 0 : WEIGHT2 = 0 : REPS2 = 0
        SET3 = 0 : WEIGHT3 = 0 : REPS3 = 0

        'this code will build the exercise history screen to display data for the specific exercise
        sqlCon = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        ' Opened before the command is built; the reader needs it open, and it is closed only
        ' after the reader.
        sqlCon.Open()
        ' Reads date, set_number, weight and reps for every row of this exercise; the newest-day
        ' limit is applied in the loop, not in the SQL.
        Dim strSQL As String = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "

        ' The exercise name is passed as a parameter, so its text never becomes part of the SQL
        ' string.
        ' Rows saved from blank boxes, all zeros, are read too.
        strSQL = strSQL & "(exercise = ?"
        ' Rows come newest date first, then newest row first, and only the first three are kept.
        ' Save stores Date.Today, so all saves on one day share one date; the first three rows are
        ' the last save that day, its third line first. Only the newest date's rows are kept; if
        ' it has fewer than three, the remaining slots stay blank.
        strSQL = strSQL & ")  ORDER BY date DESC,exercise_id DESC"

        'Execute an SqlCommand to retrieve exercise history from the database
        cmdRetrieveAllExerciseData = New SqlCeCommand(strSQL, sqlCon)
        ' The single parameter fills the one ? in the WHERE clause.
        cmdRetrieveAllExerciseData.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        cmdRetrieveAllExerciseData.Parameters("exercise").Value = thisexercise
        myReader = cmdRetrieveAllExerciseData.ExecuteReader()

        ' Reads until the date changes or the rows run out. If two saves were made on the newest
        ' day, the later save's three rows arrive first and fill the grid, and the earlier save's
        ' rows are read with i above 3 and match no branch.
        Do While (myReader).Read() = True
            ' The first row's date becomes the date every later row must match.
            If i = 1 Then lastdate = CDate(myReader.Item("date"))
            ' The first row with an older date ends the loop; the rows are sorted by date
            ' descending, so every row after it is older too.
            If CDate(myReader.Item("date")) <> lastdate Then Exit Do

            If i = 3 Then
                SET1 = CInt(myReader.Item("set_number"))
                WEIGHT1 = CInt(myReader.Item("weight"))
                REPS1 = CInt(myReader.Item("reps"))
            ElseIf i = 2 Then
                SET2 = CInt(myReader.Item("set_number"))
                WEIGHT2 = CInt(myReader.Item("weight"))
                REPS2 = CInt(myReader.Item("reps"))
            ElseIf i = 1 Then
                SET3 = CInt(myReader.Item("set_number"))
                WEIGHT3 = CInt(myReader.Item("weight"))
                REPS3 = CInt(myReader.Item("reps"))

            End If
            'Increment the set number
            i += 1
        Loop

        'Release object resources when no longer in use
        myReader.Close()
        ' The reader is closed before its connection.
        sqlCon.Close()

        ' No entries is detected by i still being 1, when no row was read.
        If i = 1 Then
            ' Shown only when no row exists for this exercise; the grid is still filled below from
            ' the zeroed values, so it ends up blank.
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
        End If

        '***************************************
        'populate 3x3 grid on worksheet
        '***************************************
        'set 1
        TextBox1.Text = SET1
        ' Comparing the text with 0 is numeric, so a stored 0 shows as an empty box, and a line
        ' saved from blank boxes looks blank again. Example: SET1 = 2 shows "2", while WEIGHT1 = 0
        ' shows nothing.
        If TextBox1.Text = 0 Then TextBox1.Text = ""

        TextBox2.Text = WEIGHT1
        If TextBox2.Text = 0 Then TextBox2.Text = ""

        TextBox3.Text = REPS1
        If TextBox3.Text = 0 Then TextBox3.Text = ""

        'set 2
        TextBox4b.Text = SET2
        If TextBox4b.Text = 0 Then TextBox4b.Text = ""

        TextBox5.Text = WEIGHT2
        If TextBox5.Text = 0 Then TextBox5.Text = ""

        TextBox6.Text = REPS2
        If TextBox6.Text = 0 Then TextBox6.Text = ""
        'set 3
        TextBox7b.Text = SET3
        If TextBox7b.Text = 0 Then TextBox7b.Text = ""

        TextBox8.Text = WEIGHT3
        If TextBox8.Text = 0 Then TextBox8.Text = ""

        ' The textboxNValue fields are not updated here. Save converts the box text again, so a
        ' later Save stores the values shown, and a digit press appends to them.
        TextBox9.Text = REPS3
        If TextBox9.Text = 0 Then TextBox9.Text = ""


    End Sub

#End Region

#End Region

End Class
