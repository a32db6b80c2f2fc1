' Runs a weight training worksheet on which the user picks an exercise, types up to three rows of
' set, weight and reps with an on-screen keypad, and saves each row as one record in the
' workout_ppc table of the workout database. The exercise names come from the weightex_ppc table
' in a separate exercise-list database, and the form can add names to that list and delete names
' from it. The nine text boxes are the working state, and numeric mirror fields follow them.
' exname holds the current exercise and must be set by createWorksheet, createWorksheet2 or the
' CheckBox1 handler before a save or an autofill can use it. Three small counters control the
' clear key, repeated save clicks and the autofill checkbox.
Imports System.Data.SqlServerCe

''' <summary>
''' The form swaps two panels in one window. createWorksheet and createWorksheet2 bring Panel1,
''' which holds the nine-box entry grid, to the front, and PictureBox15 brings Panel2 to the front
''' again.
''' </summary>
Public Class WeightTrainingSheet

    ''' <summary>
    ''' Holds 1 when the last clear key press emptied only the focused box, so the next clear press
    ''' empties all nine boxes. Every digit key and every GotFocus on a box sets it back to 0, which
    ''' means a clear-all needs two clear presses in a row on the same box.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' The fields textbox1Value to textbox9Value are numeric copies of the nine boxes, kept in step
    ''' by the digit keys, the clear key and the save. By the way the save maps them, boxes 1, 2 and
    ''' 3 are row one's set, weight and reps, boxes 4b, 5 and 6 are row two, and boxes 7b, 8 and 9
    ''' are row three.
    ''' </summary>
    Private textbox1Value As Single
    Private textbox2Value As Single
    Private textbox3Value As Single
    Private textbox4bValue As Single
    Private textbox5Value As Single
    Private textbox6Value As Single
    Private textbox7bValue As Single
    ''' <summary>
    ''' The mirrors for TextBox8 and TextBox9 are Integer rather than Single, so they are filled
    ''' with CInt. The keypad caps each box at 10000, so the value always fits.
    ''' </summary>
    Private textbox8Value As Integer
    Private textbox9Value As Integer
    ''' <summary>
    ''' Holds 1 while a workout save or an exercise insert is running. PictureBox13 and Button1 both
    ''' do nothing while it is 1, which stops a second click from inserting the same rows again
    ''' while a message box is still open. Each handler sets it back to 0 when it finishes and when
    ''' it catches a database error.
    ''' </summary>
    Dim savecounter As Integer = 0
    Dim decimalcounter1 As Integer = 0
    Dim decimalcounter2 As Integer = 0
    Dim decimalcounter3 As Integer = 0
    Dim decimalcounter4 As Integer = 0
    Dim decimalcounter5 As Integer = 0
    Dim decimalcounter6 As Integer = 0
    ' Weight training variables.
    ' in workout_ppc table, set_number is equivalent to the "set" entered by the user.
    Dim user_name As String
    ''' <summary>
    ''' Set to Date.Today at each save and written to every row of that save.
    ''' </summary>
    Dim workout_date As Date
    Dim thisexercise As String
    Dim varLevel As Single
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
    ''' Name of the exercise shown on the worksheet. The save writes it to the exercise column, and
    ''' autofill searches by it. createWorksheet, createWorksheet2 and the CheckBox1 handler set it,
    ''' and PictureBox15 empties it.
    ''' </summary>
    Dim exname As String = ""
    ''' <summary>
    ''' Keeps the name typed in newEx after Button1 empties that box, so createWorksheet2 can still
    ''' open a worksheet for the new exercise.
    ''' </summary>
    Dim newExercise As String
    ''' <summary>
    ''' The fields exSet1 to exReps3 are the Integer values bound to the three inserts. Assigning a
    ''' Single to them rounds to the nearest whole number, with halves going to the even number, so
    ''' 12.5 becomes 12 and 13.5 becomes 14.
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
    Dim textbox1Value2 As String
    Dim textbox2Value2 As String
    Dim textbox3Value2 As String
    Dim textbox4bValue2 As String
    Dim textbox5Value2 As String
    Dim textbox6Value2 As String
    Dim textbox7bValue2 As String
    Dim textbox8Value2 As String
    Dim textbox9Value2 As String
    ''' <summary>
    ''' Changes between 0 and 1 on each CheckBox1 state change, so one change runs autofill and the
    ''' next change clears the boxes. Code that unchecks the box in the background sets it to 0, so
    ''' the next check runs autofill again.
    ''' </summary>
    Dim checkboxcounter As Integer = 0
    ''' <summary>
    ''' The fields SET1 to REPS3 hold the values for autofill. autofill sets them to 0 at the start
    ''' of each call, and a value left at 0 is shown as an empty box.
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
    Dim thisexercisechecked As String

    ''' <summary>
    ''' The control fields are Nothing until InitializeComponent builds them, so no control can be
    ''' used before this call returns.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Runs the message loop with a new instance as the main window. Application.Run returns, and
    ''' the program ends, when that window closes.
    ''' </summary>
    Public Shared Sub Main()
        System.Windows.Forms.Application.Run(New WeightTrainingSheet)
    End Sub

    ''' <summary>
    ''' Closes any open WorkoutWizard before creating a new one, so formTracker.frmWorkoutWizard
    ''' always points to the single window that is shown. Button6 works differently and reuses its
    ''' existing form.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        End If

        formTracker.frmWorkoutWizard.Show()
    End Sub

    ''' <summary>
    ''' Fills both exercise combo boxes from the exercise list before the user can pick or delete a
    ''' name.
    ''' </summary>
    Private Sub WeightTrainingSheet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadExercises()
        LoadExercises2()
    End Sub

    ''' <summary>
    ''' Digit key 1. Whichever of the nine boxes has the focus gets the digit added to its end, and
    ''' its numeric mirror is then refreshed. If no box has the focus, nothing happens. The digit
    ''' keys for 2 to 0 below follow the same steps with their own digit.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "1"
            ' Comparing the Text string with an Integer makes VB convert the text to a Double
            ' first. For example, "1000" followed by a 1 becomes "10001", which is greater than
            ' 10000, so the box restarts at "1". A box can hold 10000 but never more.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If
            ' The mirror is read after the cap has been applied, so it always matches what the box
            ' shows.
            textbox1Value = CSng(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "1"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "1"
            End If
            textbox2Value = CSng(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "1"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "1"
            End If
            textbox3Value = CSng(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "1"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "1"
            End If
            textbox4bValue = CSng(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "1"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "1"
            End If
            textbox5Value = CSng(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "1"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "1"
            End If
            textbox6Value = CSng(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "1"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "1"
            End If
            textbox7bValue = CSng(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "1"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "1"
            End If
            ' TextBox8 feeds an Integer field, so CInt is used here in place of CSng.
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "1"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "1"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Digit key 2. For example, "9999" followed by a 2 gives "99992", which is over 10000, so the
    ''' box restarts at "2".
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "2"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "2"
            End If
            textbox1Value = CSng(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "2"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "2"
            End If
            textbox2Value = CSng(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "2"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "2"
            End If
            textbox3Value = CSng(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "2"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "2"
            End If
            textbox4bValue = CSng(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "2"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "2"
            End If
            textbox5Value = CSng(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "2"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "2"
            End If
            textbox6Value = CSng(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "2"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "2"
            End If
            textbox7bValue = CSng(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "2"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "2"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "2"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "2"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Digit key 3, with the same append, cap and mirror steps. "5000" followed by a 3 gives
    ''' "50003", which is over 10000, so the box becomes "3".
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "3"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "3"
            End If
            textbox1Value = CSng(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "3"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "3"
            End If
            textbox2Value = CSng(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "3"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "3"
            End If
            textbox3Value = CSng(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "3"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "3"
            End If
            textbox4bValue = CSng(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "3"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "3"
            End If
            textbox5Value = CSng(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "3"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "3"
            End If
            textbox6Value = CSng(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "3"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "3"
            End If
            textbox7bValue = CSng(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "3"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "3"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "3"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "3"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub
    ''' <summary>
    ''' Digit key 4. Adding it resets clrcounter, so a clear press that follows empties only the
    ''' focused box again.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "4"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "4"
            End If
            textbox1Value = CSng(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "4"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "4"
            End If
            textbox2Value = CSng(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "4"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "4"
            End If
            textbox3Value = CSng(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "4"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "4"
            End If
            textbox4bValue = CSng(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "4"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "4"
            End If
            textbox5Value = CSng(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "4"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "4"
            End If
            textbox6Value = CSng(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "4"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "4"
            End If
            textbox7bValue = CSng(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "4"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "4"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "4"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "4"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub
    ''' <summary>
    ''' Digit key 5. It changes only the box that has the focus, and the other eight boxes and their
    ''' mirrors stay as they are.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "5"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "5"
            End If
            textbox1Value = CSng(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "5"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "5"
            End If
            textbox2Value = CSng(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "5"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "5"
            End If
            textbox3Value = CSng(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "5"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "5"
            End If
            textbox4bValue = CSng(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "5"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "5"
            End If
            textbox5Value = CSng(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "5"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "5"
            End If
            textbox6Value = CSng(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "5"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "5"
            End If
            textbox7bValue = CSng(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "5"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "5"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "5"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "5"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub
    ''' <summary>
    ''' Digit key 6, with the same append, cap and mirror steps as the other digit keys.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "6"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "6"
            End If
            textbox1Value = CSng(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "6"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "6"
            End If
            textbox2Value = CSng(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "6"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "6"
            End If
            textbox3Value = CSng(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "6"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "6"
            End If
            textbox4bValue = CSng(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "6"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "6"
            End If
            textbox5Value = CSng(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "6"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "6"
            End If
            textbox6Value = CSng(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "6"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "6"
            End If
            textbox7bValue = CSng(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "6"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "6"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "6"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "6"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub
    ''' <summary>
    ''' Digit key 7, with the same append, cap and mirror steps as the other digit keys.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "7"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "7"
            End If
            textbox1Value = CSng(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "7"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "7"
            End If
            textbox2Value = CSng(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "7"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "7"
            End If
            textbox3Value = CSng(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "7"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "7"
            End If
            textbox4bValue = CSng(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "7"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "7"
            End If
            textbox5Value = CSng(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "7"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "7"
            End If
            textbox6Value = CSng(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "7"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "7"
            End If
            textbox7bValue = CSng(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "7"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "7"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "7"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "7"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub
    ''' <summary>
    ''' Digit key 8, with the same append, cap and mirror steps as the other digit keys.
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "8"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "8"
            End If
            textbox1Value = CSng(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "8"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "8"
            End If
            textbox2Value = CSng(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "8"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "8"
            End If
            textbox3Value = CSng(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "8"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "8"
            End If
            textbox4bValue = CSng(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "8"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "8"
            End If
            textbox5Value = CSng(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "8"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "8"
            End If
            textbox6Value = CSng(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "8"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "8"
            End If
            textbox7bValue = CSng(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "8"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "8"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "8"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "8"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub
    ''' <summary>
    ''' Digit key 9. "999" followed by a 9 gives "9999", which is still 10000 or less, so it is
    ''' kept.
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "9"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "9"
            End If
            textbox1Value = CSng(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "9"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "9"
            End If
            textbox2Value = CSng(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "9"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "9"
            End If
            textbox3Value = CSng(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "9"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "9"
            End If
            textbox4bValue = CSng(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "9"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "9"
            End If
            textbox5Value = CSng(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "9"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "9"
            End If
            textbox6Value = CSng(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "9"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "9"
            End If
            textbox7bValue = CSng(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "9"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "9"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "9"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "9"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Digit key 0. "1000" followed by a 0 gives "10000", which is not greater than 10000, so it is
    ''' kept. One more 0 gives "100000", and the box becomes "0". A leading zero stays in the text,
    ''' so "0" followed by a 5 shows "05" while CSng reads it as 5.
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "0"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "0"
            End If
            textbox1Value = CSng(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "0"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "0"
            End If
            textbox2Value = CSng(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "0"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "0"
            End If
            textbox3Value = CSng(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "0"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "0"
            End If
            textbox4bValue = CSng(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "0"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "0"
            End If
            textbox5Value = CSng(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "0"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "0"
            End If
            textbox6Value = CSng(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "0"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "0"
            End If
            textbox7bValue = CSng(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "0"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "0"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "0"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "0"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Clear key, which works in two stages. The first press empties only the focused box and sets
    ''' clrcounter to 1. A second press with no digit key or focus change in between empties all
    ''' nine boxes and their mirrors.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        ' Second stage. It runs before the single-box checks below, so it acts on the clrcounter
        ' value left by the previous press.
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
            ' Giving TextBox1 the focus raises its GotFocus handler, which sets clrcounter to 0.
            ' If the focus moves at once, the TextBox1 check below sees the box as focused,
            ' empties it again and sets clrcounter back to 1.
            TextBox1.Focus()
        End If
        ' First stage. Only the focused box is emptied. If the focus is on a control that is not
        ' one of the nine boxes, none of these checks runs and clrcounter keeps its value.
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
    ''' Each box resets clrcounter when it gets the focus. For example, clearing box A, moving to
    ''' box B and pressing clear again empties only B, not all nine boxes.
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
    Private Sub TextBox7b_Focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox7b.GotFocus
        clrcounter = 0
    End Sub
    Private Sub TextBox8_Focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox8.GotFocus
        clrcounter = 0
    End Sub
    Private Sub TextBox9_Focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox9.GotFocus
        clrcounter = 0
    End Sub

    ''' <summary>
    ''' Next-field key. It moves the focus through the boxes in the order 1, 2, 3, 4b, 5, 6, 7b, 8,
    ''' 9, and from 9 back to 1.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' After one Focus call the next box in the order is the focused one. Without breaker, the
        ' checks that follow would see it and move the focus again, through every box, in a single
        ' click.
        Dim breaker As Integer = 0
        If TextBox1.Focused = True And breaker = 0 Then
            TextBox2.Focus()
            breaker = 1
        End If
        If TextBox2.Focused = True And breaker = 0 Then
            TextBox3.Focus()
            breaker = 1
        End If
        If TextBox3.Focused = True And breaker = 0 Then
            TextBox4b.Focus()
            breaker = 1
        End If
        If TextBox4b.Focused = True And breaker = 0 Then
            TextBox5.Focus()
            breaker = 1
        End If
        If TextBox5.Focused = True And breaker = 0 Then
            TextBox6.Focus()
            breaker = 1
        End If
        If TextBox6.Focused = True And breaker = 0 Then
            TextBox7b.Focus()
            breaker = 1
        End If
        If TextBox7b.Focused = True And breaker = 0 Then
            TextBox8.Focus()
            breaker = 1
        End If
        If TextBox8.Focused = True And breaker = 0 Then
            TextBox9.Focus()
            breaker = 1
        End If
        If TextBox9.Focused = True And breaker = 0 Then
            ' Wraps from the last box of row three back to the first box of row one.
            TextBox1.Focus()
            breaker = 1
        End If
    End Sub

    ''' <summary>
    ''' Save key. It writes the three rows as three records, then asks whether more sets follow for
    ''' this exercise.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        ' The guard ignores a click made while an earlier save is still running. savecounter goes
        ' back to 0 at the end of this block and in the Catch.
        If savecounter = 0 Then
            savecounter = 1
            ' Empty boxes get 0, stored as the text "0", so the CSng and CInt calls below do not
            ' fail on an empty string. A row left empty is therefore saved as set 0, weight 0 and
            ' reps 0.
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
            ' The mirrors are read again from the box text instead of being taken as they are.
            ' autofill and typing on a keyboard change only the text, so without this step their
            ' values would be saved as 0.
            textbox1Value = CSng(TextBox1.Text)
            textbox2Value = CSng(TextBox2.Text)
            textbox3Value = CSng(TextBox3.Text)
            textbox4bValue = CSng(TextBox4b.Text)
            textbox5Value = CSng(TextBox5.Text)
            textbox6Value = CSng(TextBox6.Text)
            textbox7bValue = CSng(TextBox7b.Text)
            textbox8Value = CInt(TextBox8.Text)
            textbox9Value = CInt(TextBox9.Text)
            ' Row one comes from boxes 1 to 3, row two from boxes 4b to 6, and row three from
            ' boxes 7b to 9, and the inserts keep that order. The Single values are rounded to
            ' Integer here.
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

            ' Date.Today carries no time of day, so every set saved on the same day shares one
            ' date value. Autofill sorts by this value, then by exercise_id.
            workout_date = Date.Today

            Dim thisdate As Date = workout_date
            ' Every record is stored with this same fixed user_name.
            user_name = "xxx"
            thisexercise = exname
            ' Declared outside the Try so that the Finally block can close it.
            Dim aDbConnection As SqlCeConnection = Nothing
            ' Save set 1.
            Try
                ' All three inserts use this one connection, which is opened once before the first
                ' insert and has no transaction. If the second or third insert fails, the records
                ' already inserted stay in the table.
                aDbConnection = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
                Dim aDbCommand1 As SqlCeCommand = aDbConnection.CreateCommand
                Dim aDbCommand2 As SqlCeCommand = aDbConnection.CreateCommand
                Dim aDbCommand3 As SqlCeCommand = aDbConnection.CreateCommand
                ' The ? markers are filled in the order the parameters are added, so the Add calls
                ' must follow the column list. The names are used only to set the values.
                aDbCommand1.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                ' The text parameters are fixed-length NChar, 30 characters for user_name and 35
                ' for exercise. The same sizes are used by autofill and by the exercise-list
                ' commands.
                aDbCommand1.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                aDbCommand1.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                aDbCommand1.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                aDbCommand1.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                aDbCommand1.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                aDbCommand1.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                aDbCommand1.Parameters("user_name").Value = user_name
                aDbCommand1.Parameters("date").Value = workout_date
                aDbCommand1.Parameters("exercise").Value = thisexercise
                aDbCommand1.Parameters("set_number").Value = exSet1
                aDbCommand1.Parameters("weight").Value = exWeight1
                aDbCommand1.Parameters("reps").Value = exReps1

                ' The connection is opened only after the first command is fully built. The second
                ' and third commands run on the same open connection.
                aDbConnection.Open()
                aDbCommand1.ExecuteNonQuery()
                ' Save set 2.
                aDbCommand2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                aDbCommand2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                aDbCommand2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                aDbCommand2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))

                aDbCommand2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                aDbCommand2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                aDbCommand2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                aDbCommand2.Parameters("user_name").Value = user_name
                aDbCommand2.Parameters("date").Value = workout_date
                aDbCommand2.Parameters("exercise").Value = thisexercise
                aDbCommand2.Parameters("set_number").Value = exSet2
                aDbCommand2.Parameters("weight").Value = exWeight2
                aDbCommand2.Parameters("reps").Value = exReps2

                ' Row two is inserted after row one, so it gets the higher exercise_id. autofill
                ' depends on this order to tell the rows apart.
                aDbCommand2.ExecuteNonQuery()
                ' Save set 3.
                aDbCommand3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                aDbCommand3.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                aDbCommand3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                aDbCommand3.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                aDbCommand3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                aDbCommand3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                aDbCommand3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                aDbCommand3.Parameters("user_name").Value = user_name
                aDbCommand3.Parameters("date").Value = workout_date
                aDbCommand3.Parameters("exercise").Value = thisexercise
                aDbCommand3.Parameters("set_number").Value = exSet3
                aDbCommand3.Parameters("weight").Value = exWeight3
                aDbCommand3.Parameters("reps").Value = exReps3

                ' Row three is inserted last, so autofill reads it first.
                aDbCommand3.ExecuteNonQuery()
            Catch SqlCe_Exception As SqlCeException
                ' Resetting savecounter lets the user press save again once the message is closed.
                ' Exit Sub skips the prompt, so the boxes keep their values for that retry.
                MsgBox("Your " & thisexercise & " sets could not be saved. " & SqlCe_Exception.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                savecounter = 0
                Exit Sub
            Finally

                ' The Finally block also runs after the Exit Sub in the Catch, so the connection
                ' is closed on success and on a caught error.
                If aDbConnection.State = ConnectionState.Open Then
                    aDbConnection.Close()
                End If
            End Try

            'prompt "Do you wish to add more entries?"
            Dim msgret As MsgBoxResult
            ' A Yes answer keeps the worksheet open for more rows, and a No answer hides the form.
            msgret = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")
            ' If CheckBox1 was checked, unchecking it raises CheckStateChanged, and with
            ' checkboxcounter at 1 that handler clears the boxes and sets it to 0. The line below
            ' sets it to 0 in case the box was already unchecked.
            If msgret = MsgBoxResult.Yes Then
                ' clear fields 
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
                CheckBox1.CheckState = System.Windows.Forms.CheckState.Unchecked
                checkboxcounter = 0
                TextBox1.Focus()
            End If

            ' Same clearing as the Yes branch, then the form is hidden. Hide keeps the instance,
            ' so exname and the counters keep their values.
            If msgret = MsgBoxResult.No Then
                ' clear fields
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
                CheckBox1.CheckState = System.Windows.Forms.CheckState.Unchecked
                Me.Hide()
            End If
            ' Set back to 0 after either answer, so the next save can run.
            savecounter = 0
        End If
    End Sub

    ''' <summary>
    ''' Checking the box fills the grid from the last saved day of this exercise, and unchecking it
    ''' empties the grid. checkboxcounter, not CheckState, decides which of the two happens.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        If checkboxcounter = 0 Then
            ' The exercise name is taken from the label that createWorksheet or createWorksheet2
            ' filled, and autofill then searches by exname.
            exname = Me.excLabel.Text
            thisexercisechecked = exname

            autofill()

            checkboxcounter = checkboxcounter + 1
        Else
            ' Unchecking the box empties all nine boxes and their mirrors and puts the focus on
            ' the first box.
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
    ''' Fills the three rows with the last save for the current exercise. For example, a save of
    ''' sets 1, 2, 3 comes back as rows one to three. If that save has only two sets, row three
    ''' stays empty.
    ''' </summary>
    Sub autofill()
        ' Counts the records read, starting at 1. A value of 1 after the loop means no record
        ' matched.
        Dim counter As Integer = 1
        thisexercise = exname
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""
        SET1 = 0
        WEIGHT1 = 0
        REPS1 = 0
        SET2 = 0
        WEIGHT2 = 0
        REPS2 = 0
        SET3 = 0
        WEIGHT3 = 0
        REPS3 = 0
        ' The connection is opened outside any Try, so a database error here is passed up to the
        ' CheckBox1 handler.
        Dim conn As SqlCeConnection
        Dim cmd As SqlCeCommand
        Dim reader As SqlCeDataReader
        conn = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        conn.Open()
        ' Newest exercise_id first puts the last save first, its third row first. The 0/0/0 rows
        ' stored for empty rows are read too.
        Dim sqlCommand As String = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        sqlCommand = sqlCommand & "(exercise = ?"
        sqlCommand = sqlCommand & ")  ORDER BY date DESC,exercise_id DESC"
        cmd = New SqlCeCommand(sqlCommand, conn)
        cmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        cmd.Parameters("exercise").Value = Me.thisexercise
        reader = cmd.ExecuteReader
        ' Only the first three rows of the newest date are kept. A row from an older date ends the
        ' loop, and further rows of the newest date are read and skipped.
        Dim lastDate As Date
        Do While reader.Read()
            ' lastDate is first set from the first record. Each later record is compared with it,
            ' and the loop stops at the first record with a different date.
            If counter > 1 AndAlso CDate(reader("date")) <> lastDate Then
                Exit Do
            End If
            lastDate = CDate(reader("date"))
            ' The first record read fills row three, the second fills row two and the third fills
            ' row one, so the stored order is rebuilt. If the newest date has only one record, it
            ' lands in row three and rows one and two stay empty.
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
            counter = counter + 1
        Loop
        ' The reader is closed before the connection, and both are closed before the boxes are
        ' filled.
        reader.Close()
        conn.Close()
        ' The message shows only when no row was read.
        If counter = 1 Then
            Dim noentriesselected As MsgBoxResult
            noentriesselected = MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
        End If
        ' Only the box text is set here, and the numeric mirrors keep 0. The save reads the text
        ' again, so autofilled values are still stored. Text "0" compared with 0 is a numeric
        ' comparison, so each zero is shown as an empty box.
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

    ''' <summary>
    ''' Picking an exercise opens its worksheet. An empty Text, which can happen when the list is
    ''' cleared, does nothing.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbExercise.SelectedIndexChanged
        If cmbExercise.Text = "" Then ' this exits the proc. no changes are made
        Else
            ' createWorksheet reads cmbExercise.Text itself, so the name chosen here is the one it
            ' shows.
            Me.thisexercisechecked = Me.cmbExercise.Text
            Me.createWorksheet()
        End If
    End Sub
    ''' <summary>
    ''' Refills the exercise picker from the exercise-list database.
    ''' </summary>
    Private Sub LoadExercises()
        Dim conn As SqlCeConnection
        Dim cmd As SqlCeCommand
        Dim reader As SqlCeDataReader

        conn = New SqlCeConnection("Data Source=\My Documents\pww_weight_ex_dbase.sdf")
        conn.Open()

        ' DISTINCT lists a name only once even if it was inserted more than once, and the names
        ' are sorted A to Z.
        cmd = New SqlCeCommand("SELECT DISTINCT exercise FROM weightex_ppc ORDER BY exercise ASC", conn)
        reader = cmd.ExecuteReader

        ' The items are cleared first so that repeated loads do not add duplicates. If clearing
        ' them raises SelectedIndexChanged, the empty Text makes the handler do nothing.
        cmbExercise.Items.Clear()
        Do While reader.Read()
            cmbExercise.Items.Add(reader("exercise"))
        Loop
        reader.Close()
        conn.Close()
    End Sub
    ''' <summary>
    ''' Refills the delete list with the same query. It is kept separate so that each combo box gets
    ''' its own copy of the names.
    ''' </summary>
    Private Sub LoadExercises2()
        Dim conn As SqlCeConnection
        Dim cmd As SqlCeCommand
        Dim reader As SqlCeDataReader

        conn = New SqlCeConnection("Data Source=\My Documents\pww_weight_ex_dbase.sdf")
        conn.Open()

        cmd = New SqlCeCommand("SELECT DISTINCT exercise FROM weightex_ppc ORDER BY exercise ASC", conn)
        reader = cmd.ExecuteReader

        ' Clearing this list also drops any selection, so the delete handler sees an empty Text if
        ' it is raised here.
        cmbExercise2.Items.Clear()
        Do While reader.Read()
            cmbExercise2.Items.Add(reader("exercise"))
        Loop
        reader.Close()
        conn.Close()
    End Sub
    ''' <summary>
    ''' Opens the worksheet for the exercise chosen in cmbExercise and starts with empty boxes.
    ''' </summary>
    Private Sub createWorksheet()
        exname = Me.cmbExercise.Text
        ' The checkbox is unchecked before the boxes are reset. If it was checked, this raises
        ' CheckStateChanged, whose clearing branch runs first. checkboxcounter is then set to 0 so
        ' that the next check runs autofill.
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Unchecked
        checkboxcounter = 0
        ' An empty name leaves the current panel and boxes as they are.
        If exname = "" Then 'goes back to selection screen
        Else 'creates worksheet
            ' The label is where the CheckBox1 handler reads the name for autofill, so it must
            ' match exname.
            Me.excLabel.Text = exname
            Me.Panel1.BringToFront()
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
        End If

    End Sub
    ''' <summary>
    ''' Opens the worksheet for the name just added by Button1, taken from newExercise. Unlike
    ''' createWorksheet, it leaves CheckBox1 and checkboxcounter unchanged.
    ''' </summary>
    Private Sub createWorksheet2()
        exname = newExercise
        If exname = "" Then 'goes back to selection screen
        Else 'creates worksheet
            Me.excLabel.Text = exname
            'and shows the data entry worksheet
            Me.Panel1.BringToFront()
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
        End If
    End Sub


    ''' <summary>
    ''' Empties exname and brings Panel2 to the front.
    ''' </summary>
    Private Sub PictureBox15_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox15.Click
        exname = ""
        Me.Panel2.BringToFront()
    End Sub
    ''' <summary>
    ''' Adds the name typed in newEx to the exercise list, then offers to open a worksheet for it.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        newExercise = newEx.Text
        ' An empty name shows a message and puts the focus back on the input box, and no database
        ' work is done.
        If newExercise = "" Then ' means the user has not entered a new exercise
            Dim errormsgret As MsgBoxResult
            errormsgret = MsgBox("Please enter a name for the new exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
            newEx.Focus()

        ElseIf savecounter = 0 Then
            savecounter = 1
            Dim aDbConnection As SqlCeConnection = Nothing
            Try
                aDbConnection = New SqlCeConnection("Data Source =\My Documents\pww_weight_ex_dbase.sdf")
                Dim aDbCommand1 As SqlCeCommand = aDbConnection.CreateCommand
                ' There is no check for an existing name. A duplicate is hidden by the DISTINCT
                ' queries, and deleting the name removes every copy.
                aDbCommand1.CommandText = "Insert Into weightex_ppc(exercise) Values (?)"
                aDbCommand1.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))

                aDbCommand1.Parameters("exercise").Value = newExercise

                aDbConnection.Open()
                aDbCommand1.ExecuteNonQuery()

            Catch SqlCe_Exception As SqlCeException
                ' savecounter is reset so the user can try again, and Exit Sub skips the follow-up
                ' prompt.
                MsgBox(newExercise & " could not be added to your exercise list. " & SqlCe_Exception.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                savecounter = 0
                Exit Sub
            Finally

                If aDbConnection.State = ConnectionState.Open Then
                    aDbConnection.Close()
                End If

                ' The input box is emptied in Finally, so it is cleared after a success and after
                ' a caught error. newExercise keeps the name.
                newEx.Text = ""
            End Try


            Dim msgret As MsgBoxResult
            msgret = MsgBox(newExercise & " has been added to your weight training exercise list. Would you like to use this worksheet now? ", MsgBoxStyle.YesNo, "Workout Wizard")
            ' A Yes answer opens the worksheet without reloading the combo boxes, so the new name
            ' appears in them only after a later reload.
            If msgret = MsgBoxResult.Yes Then
                ' create and show worksheet
                createWorksheet2()
            End If

            ' A No answer reloads both lists so that the new name can be chosen or deleted.
            If msgret = MsgBoxResult.No Then
                ' don't create a new worksheet
                LoadExercises()
                LoadExercises2()
            End If
            ' Cleared on both answers, so the next add or save can run.
            savecounter = 0

        End If
    End Sub

    ''' <summary>
    ''' Reloads both combo boxes from the exercise-list database.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        LoadExercises()
        LoadExercises2()
    End Sub

    ''' <summary>
    ''' Creates the notes form only the first time, then shows that same instance. MenuItem1 instead
    ''' recreates its form each time.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If formTracker.frmjournal_addnotes Is Nothing Then
            formTracker.frmjournal_addnotes = New journal_addnotes()
        End If

        formTracker.frmjournal_addnotes.Show()
    End Sub

    ''' <summary>
    ''' Choosing a name in this list asks whether to delete it from the exercise list. An empty Text
    ''' does nothing.
    ''' </summary>
    Private Sub cmbExercise2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbExercise2.SelectedIndexChanged

        If cmbExercise2.Text = "" Then
        Else
            Dim exercisetodelete As String
            Dim msgret As MsgBoxResult
            exercisetodelete = Me.cmbExercise2.Text
            ' Only Yes deletes. No and Cancel leave the list as it is, and the name stays
            ' selected, so choosing that same item again does not change the index and does not
            ' raise this event.
            msgret = MsgBox("Permanently delete " & exercisetodelete & " from the exercise list?", MsgBoxStyle.YesNoCancel, "Workout Wizard")
            If msgret = MsgBoxResult.Yes Then

                Dim conn As SqlCeConnection
                Dim cmd As SqlCeCommand
                Dim reader As SqlCeDataReader
                ' Only the exercise-list database is opened. Records already saved in workout_ppc
                ' for this exercise are not touched.
                conn = New SqlCeConnection("Data Source=\My Documents\pww_weight_ex_dbase.sdf")
                conn.Open()
                ' The WHERE clause matches the whole name, so every row with that name is removed.
                Dim sqlCommand As String = "DELETE FROM weightex_ppc WHERE "
                sqlCommand = sqlCommand & "(exercise = ?"
                sqlCommand = sqlCommand & ")"
                cmd = New SqlCeCommand(sqlCommand, conn)
                cmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                cmd.Parameters("exercise").Value = Me.cmbExercise2.Text
                ' ExecuteReader runs the DELETE, and the reader is closed straight away because
                ' the statement returns no rows.
                reader = cmd.ExecuteReader
                reader.Close()
                conn.Close()
                Dim notice As MsgBoxResult
                notice = MsgBox("The exercise has been deleted.", MsgBoxStyle.OkOnly, "Workout Wizard")
                ' Reloading both lists removes the deleted name from the exercise picker and
                ' empties this list's selection.
                LoadExercises()
                LoadExercises2()
            End If
            If msgret = MsgBoxResult.No Then
            End If

        End If
    End Sub

    Private Sub Panel2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel2.GotFocus
    End Sub
End Class
