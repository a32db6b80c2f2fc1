' Records three rows of set number, weight and reps for one exercise on a form with an on-screen
' digit pad, writes them to a SQL Server Compact table, and can refill the boxes from the rows
' last saved for the exercise. Each digit picture appends its digit to whichever of the nine text
' boxes holds focus and copies that box into its Integer field, while the next picture moves focus
' around the boxes in a ring. The save picture turns blank boxes into 0, copies the fields into
' the ex values and inserts three rows that share one user, date and exercise. The check box
' alternates between autofill, which reads the newest day's rows back, and clearing every box. The
' counters clrcounter, savecounter and checkboxcounter carry state from one click to the next.
Imports System.Data.SqlServerCe

Public Class Rear_Leg_Scissors_Sheet

    ''' <summary>
    ''' Integer copies of the nine boxes, kept in step by each digit press, each clear and each
    ''' save; boxes 1 to 3, 4b to 6 and 7b to 9 hold the set number, weight and reps of the first,
    ''' second and third saved row.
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
    ''' Set to 1 by a clear press that emptied the focused box; a second clear press while it is
    ''' still 1 empties all nine boxes. Every digit press and every GotFocus on a box puts it back
    ''' to 0, so only two clear presses in a row clear everything.
    ''' </summary>
    Private clrcounter As Integer = 0
    ''' <summary>
    ''' Holds 1 while the save handler runs, including while its message boxes wait for an answer,
    ''' so a second save click in that time does nothing; it returns to 0 after a failed insert or
    ''' at the end of the handler.
    ''' </summary>
    Private savecounter As Integer = 0
    ''' <summary>
    ''' Column values shared by all three inserts of one save; the save handler sets them just
    ''' before building the commands.
    ''' </summary>
    Private user_name As String
    Private workout_date As Date
    Private thisexercise As String
    ''' <summary>
    ''' Values bound to the set_number, weight and reps parameters: exSet1, exWeight1 and exReps1 go
    ''' to the first insert, the 2 fields to the second and the 3 fields to the third.
    ''' </summary>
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
    ''' Counts CheckBox1 state changes modulo two: 0 means the next change runs autofill, 1 means
    ''' the next change clears the boxes. It follows the handler's own calls, not the box's
    ''' CheckState.
    ''' </summary>
    Private checkboxcounter As Integer = 0
    ''' <summary>
    ''' Filled by autofill: the first row read goes to SET3, WEIGHT3 and REPS3, the second to the 2
    ''' fields, and the third to the 1 fields.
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

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Entry point: runs a new instance of this form as the application's main form, so the message
    ''' loop lasts until that form is closed.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New Rear_Leg_Scissors_Sheet)
    End Sub

    ''' <summary>
    ''' Opens a fresh WorkoutWizard through the field held by formTracker; an instance already there
    ''' is closed first and then replaced by the new one.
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
    ''' <summary>
    ''' Puts focus in the first box so the digit pictures, which act only on a focused box, have a
    ''' target from the start.
    ''' </summary>
    Private Sub Rear_Leg_Scissors_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Focus()
    End Sub
    ''' <summary>
    ''' Digit 1 of the on-screen pad. Each of the nine blocks below checks one box, and since only
    ''' one control holds focus at a time, at most one box changes per press; with no box focused,
    ''' only the clrcounter reset takes effect.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Any digit press cancels a pending clear-all, so the clear picture must be pressed twice
        ' with nothing in between to empty every box.
        clrcounter = 0
        If Me.TextBox1.Focused = True Then
            ' Both operands are strings, so + joins them: "" becomes "1", and "12" becomes "121".
            Me.TextBox1.Text = Me.TextBox1.Text + "1"
            ' The text is converted to a number for this comparison, capping a box at 10000:
            ' "1000" plus 1 gives "10001", which is over the cap, so the box restarts at just the
            ' pressed digit; "999" plus 1 gives "9991" and is kept.
            If Me.TextBox1.Text > 10000 Then
                Me.TextBox1.Text = "1"
            End If
            ' Copies the new text into the Integer field through an implicit conversion, so the
            ' field matches the box after this press.
            textbox1Value = Me.TextBox1.Text

        End If
        If Me.TextBox2.Focused = True Then
            Me.TextBox2.Text = Me.TextBox2.Text + "1"
            If Me.TextBox2.Text > 10000 Then
                Me.TextBox2.Text = "1"
            End If
            textbox2Value = Me.TextBox2.Text

        End If
        If Me.TextBox3.Focused = True Then
            Me.TextBox3.Text = Me.TextBox3.Text + "1"
            If Me.TextBox3.Text > 10000 Then
                Me.TextBox3.Text = "1"
            End If
            textbox3Value = Me.TextBox3.Text

        End If
        If Me.TextBox4b.Focused = True Then
            Me.TextBox4b.Text = Me.TextBox4b.Text + "1"
            If Me.TextBox4b.Text > 10000 Then
                Me.TextBox4b.Text = "1"
            End If
            textbox4bValue = Me.TextBox4b.Text

        End If
        If Me.TextBox5.Focused = True Then
            Me.TextBox5.Text = Me.TextBox5.Text + "1"
            If Me.TextBox5.Text > 10000 Then
                Me.TextBox5.Text = "1"
            End If
            textbox5Value = Me.TextBox5.Text

        End If
        If Me.TextBox6.Focused = True Then
            Me.TextBox6.Text = Me.TextBox6.Text + "1"
            If Me.TextBox6.Text > 10000 Then
                Me.TextBox6.Text = "1"
            End If
            textbox6Value = Me.TextBox6.Text

        End If
        If Me.TextBox7b.Focused = True Then
            Me.TextBox7b.Text = Me.TextBox7b.Text + "1"
            If Me.TextBox7b.Text > 10000 Then
                Me.TextBox7b.Text = "1"
            End If
            textbox7bValue = Me.TextBox7b.Text

        End If
        If Me.TextBox8.Focused = True Then
            Me.TextBox8.Text = Me.TextBox8.Text + "1"
            If Me.TextBox8.Text > 10000 Then
                Me.TextBox8.Text = "1"
            End If
            textbox8Value = Me.TextBox8.Text

        End If
        If Me.TextBox9.Focused = True Then
            Me.TextBox9.Text = Me.TextBox9.Text + "1"
            If Me.TextBox9.Text > 10000 Then
                Me.TextBox9.Text = "1"
            End If
            textbox9Value = Me.TextBox9.Text

        End If
    End Sub
    ''' <summary>
    ''' Digit 2, with the same steps as the digit 1 handler. Example: "1000" becomes "10002", which
    ''' passes 10000, so the box resets to "2"; "500" becomes "5002" and stays.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0
        If Me.TextBox1.Focused = True Then
            Me.TextBox1.Text = Me.TextBox1.Text + "2"
            If Me.TextBox1.Text > 10000 Then
                Me.TextBox1.Text = "2"
            End If
            textbox1Value = Me.TextBox1.Text

        End If
        If Me.TextBox2.Focused = True Then
            Me.TextBox2.Text = Me.TextBox2.Text + "2"
            If Me.TextBox2.Text > 10000 Then
                Me.TextBox2.Text = "2"
            End If
            textbox2Value = Me.TextBox2.Text

        End If
        If Me.TextBox3.Focused = True Then
            Me.TextBox3.Text = Me.TextBox3.Text + "2"
            If Me.TextBox3.Text > 10000 Then
                Me.TextBox3.Text = "2"
            End If
            textbox3Value = Me.TextBox3.Text

        End If
        If Me.TextBox4b.Focused = True Then
            Me.TextBox4b.Text = Me.TextBox4b.Text + "2"
            If Me.TextBox4b.Text > 10000 Then
                Me.TextBox4b.Text = "2"
            End If
            textbox4bValue = Me.TextBox4b.Text

        End If
        If Me.TextBox5.Focused = True Then
            Me.TextBox5.Text = Me.TextBox5.Text + "2"
            If Me.TextBox5.Text > 10000 Then
                Me.TextBox5.Text = "2"
            End If
            textbox5Value = Me.TextBox5.Text

        End If
        If Me.TextBox6.Focused = True Then
            Me.TextBox6.Text = Me.TextBox6.Text + "2"
            If Me.TextBox6.Text > 10000 Then
                Me.TextBox6.Text = "2"
            End If
            textbox6Value = Me.TextBox6.Text

        End If
        If Me.TextBox7b.Focused = True Then
            Me.TextBox7b.Text = Me.TextBox7b.Text + "2"
            If Me.TextBox7b.Text > 10000 Then
                Me.TextBox7b.Text = "2"
            End If
            textbox7bValue = Me.TextBox7b.Text

        End If
        If Me.TextBox8.Focused = True Then
            Me.TextBox8.Text = Me.TextBox8.Text + "2"
            If Me.TextBox8.Text > 10000 Then
                Me.TextBox8.Text = "2"
            End If
            textbox8Value = Me.TextBox8.Text

        End If
        If Me.TextBox9.Focused = True Then
            Me.TextBox9.Text = Me.TextBox9.Text + "2"
            If Me.TextBox9.Text > 10000 Then
                Me.TextBox9.Text = "2"
            End If
            textbox9Value = Me.TextBox9.Text

        End If
    End Sub
    ''' <summary>
    ''' Digit 3, handled like digit 1. The cap test looks at the joined text, so the value stays at
    ''' or below 10000: "3333" plus 3 gives 33333, and the box resets to "3".
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0
        If Me.TextBox1.Focused = True Then
            Me.TextBox1.Text = Me.TextBox1.Text + "3"
            If Me.TextBox1.Text > 10000 Then
                Me.TextBox1.Text = "3"
            End If
            textbox1Value = Me.TextBox1.Text

        End If
        If Me.TextBox2.Focused = True Then
            Me.TextBox2.Text = Me.TextBox2.Text + "3"
            If Me.TextBox2.Text > 10000 Then
                Me.TextBox2.Text = "3"
            End If
            textbox2Value = Me.TextBox2.Text

        End If
        If Me.TextBox3.Focused = True Then
            Me.TextBox3.Text = Me.TextBox3.Text + "3"
            If Me.TextBox3.Text > 10000 Then
                Me.TextBox3.Text = "3"
            End If
            textbox3Value = Me.TextBox3.Text

        End If
        If Me.TextBox4b.Focused = True Then
            Me.TextBox4b.Text = Me.TextBox4b.Text + "3"
            If Me.TextBox4b.Text > 10000 Then
                Me.TextBox4b.Text = "3"
            End If
            textbox4bValue = Me.TextBox4b.Text

        End If
        If Me.TextBox5.Focused = True Then
            Me.TextBox5.Text = Me.TextBox5.Text + "3"
            If Me.TextBox5.Text > 10000 Then
                Me.TextBox5.Text = "3"
            End If
            textbox5Value = Me.TextBox5.Text

        End If
        If Me.TextBox6.Focused = True Then
            Me.TextBox6.Text = Me.TextBox6.Text + "3"
            If Me.TextBox6.Text > 10000 Then
                Me.TextBox6.Text = "3"
            End If
            textbox6Value = Me.TextBox6.Text

        End If
        If Me.TextBox7b.Focused = True Then
            Me.TextBox7b.Text = Me.TextBox7b.Text + "3"
            If Me.TextBox7b.Text > 10000 Then
                Me.TextBox7b.Text = "3"
            End If
            textbox7bValue = Me.TextBox7b.Text

        End If
        If Me.TextBox8.Focused = True Then
            Me.TextBox8.Text = Me.TextBox8.Text + "3"
            If Me.TextBox8.Text > 10000 Then
                Me.TextBox8.Text = "3"
            End If
            textbox8Value = Me.TextBox8.Text

        End If
        If Me.TextBox9.Focused = True Then
            Me.TextBox9.Text = Me.TextBox9.Text + "3"
            If Me.TextBox9.Text > 10000 Then
                Me.TextBox9.Text = "3"
            End If
            textbox9Value = Me.TextBox9.Text

        End If
    End Sub
    ''' <summary>
    ''' Digit 4, handled like digit 1; for example "25" becomes "254" and the matching field becomes
    ''' 254.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0
        If Me.TextBox1.Focused = True Then
            Me.TextBox1.Text = Me.TextBox1.Text + "4"
            If Me.TextBox1.Text > 10000 Then
                Me.TextBox1.Text = "4"
            End If
            textbox1Value = Me.TextBox1.Text

        End If
        If Me.TextBox2.Focused = True Then
            Me.TextBox2.Text = Me.TextBox2.Text + "4"
            If Me.TextBox2.Text > 10000 Then
                Me.TextBox2.Text = "4"
            End If
            textbox2Value = Me.TextBox2.Text

        End If
        If Me.TextBox3.Focused = True Then
            Me.TextBox3.Text = Me.TextBox3.Text + "4"
            If Me.TextBox3.Text > 10000 Then
                Me.TextBox3.Text = "4"
            End If
            textbox3Value = Me.TextBox3.Text

        End If
        If Me.TextBox4b.Focused = True Then
            Me.TextBox4b.Text = Me.TextBox4b.Text + "4"
            If Me.TextBox4b.Text > 10000 Then
                Me.TextBox4b.Text = "4"
            End If
            textbox4bValue = Me.TextBox4b.Text

        End If
        If Me.TextBox5.Focused = True Then
            Me.TextBox5.Text = Me.TextBox5.Text + "4"
            If Me.TextBox5.Text > 10000 Then
                Me.TextBox5.Text = "4"
            End If
            textbox5Value = Me.TextBox5.Text

        End If
        If Me.TextBox6.Focused = True Then
            Me.TextBox6.Text = Me.TextBox6.Text + "4"
            If Me.TextBox6.Text > 10000 Then
                Me.TextBox6.Text = "4"
            End If
            textbox6Value = Me.TextBox6.Text

        End If
        If Me.TextBox7b.Focused = True Then
            Me.TextBox7b.Text = Me.TextBox7b.Text + "4"
            If Me.TextBox7b.Text > 10000 Then
                Me.TextBox7b.Text = "4"
            End If
            textbox7bValue = Me.TextBox7b.Text

        End If
        If Me.TextBox8.Focused = True Then
            Me.TextBox8.Text = Me.TextBox8.Text + "4"
            If Me.TextBox8.Text > 10000 Then
                Me.TextBox8.Text = "4"
            End If
            textbox8Value = Me.TextBox8.Text

        End If
        If Me.TextBox9.Focused = True Then
            Me.TextBox9.Text = Me.TextBox9.Text + "4"
            If Me.TextBox9.Text > 10000 Then
                Me.TextBox9.Text = "4"
            End If
            textbox9Value = Me.TextBox9.Text

        End If
    End Sub
    ''' <summary>
    ''' Digit 5, handled like digit 1. A leading zero survives in the text but not in the field: "0"
    ''' plus 5 shows "05" while the field holds 5.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0
        If Me.TextBox1.Focused = True Then
            Me.TextBox1.Text = Me.TextBox1.Text + "5"
            If Me.TextBox1.Text > 10000 Then
                Me.TextBox1.Text = "5"
            End If
            textbox1Value = Me.TextBox1.Text

        End If
        If Me.TextBox2.Focused = True Then
            Me.TextBox2.Text = Me.TextBox2.Text + "5"
            If Me.TextBox2.Text > 10000 Then
                Me.TextBox2.Text = "5"
            End If
            textbox2Value = Me.TextBox2.Text

        End If
        If Me.TextBox3.Focused = True Then
            Me.TextBox3.Text = Me.TextBox3.Text + "5"
            If Me.TextBox3.Text > 10000 Then
                Me.TextBox3.Text = "5"
            End If
            textbox3Value = Me.TextBox3.Text

        End If
        If Me.TextBox4b.Focused = True Then
            Me.TextBox4b.Text = Me.TextBox4b.Text + "5"
            If Me.TextBox4b.Text > 10000 Then
                Me.TextBox4b.Text = "5"
            End If
            textbox4bValue = Me.TextBox4b.Text

        End If
        If Me.TextBox5.Focused = True Then
            Me.TextBox5.Text = Me.TextBox5.Text + "5"
            If Me.TextBox5.Text > 10000 Then
                Me.TextBox5.Text = "5"
            End If
            textbox5Value = Me.TextBox5.Text

        End If
        If Me.TextBox6.Focused = True Then
            Me.TextBox6.Text = Me.TextBox6.Text + "5"
            If Me.TextBox6.Text > 10000 Then
                Me.TextBox6.Text = "5"
            End If
            textbox6Value = Me.TextBox6.Text

        End If
        If Me.TextBox7b.Focused = True Then
            Me.TextBox7b.Text = Me.TextBox7b.Text + "5"
            If Me.TextBox7b.Text > 10000 Then
                Me.TextBox7b.Text = "5"
            End If
            textbox7bValue = Me.TextBox7b.Text

        End If
        If Me.TextBox8.Focused = True Then
            Me.TextBox8.Text = Me.TextBox8.Text + "5"
            If Me.TextBox8.Text > 10000 Then
                Me.TextBox8.Text = "5"
            End If
            textbox8Value = Me.TextBox8.Text

        End If
        If Me.TextBox9.Focused = True Then
            Me.TextBox9.Text = Me.TextBox9.Text + "5"
            If Me.TextBox9.Text > 10000 Then
                Me.TextBox9.Text = "5"
            End If
            textbox9Value = Me.TextBox9.Text

        End If
    End Sub
    ''' <summary>
    ''' Digit 6, handled like digit 1; "9999" plus 6 gives 99996, over the cap, so the box restarts
    ''' at "6" and its field at 6.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0
        If Me.TextBox1.Focused = True Then
            Me.TextBox1.Text = Me.TextBox1.Text + "6"
            If Me.TextBox1.Text > 10000 Then
                Me.TextBox1.Text = "6"
            End If
            textbox1Value = Me.TextBox1.Text

        End If
        If Me.TextBox2.Focused = True Then
            Me.TextBox2.Text = Me.TextBox2.Text + "6"
            If Me.TextBox2.Text > 10000 Then
                Me.TextBox2.Text = "6"
            End If
            textbox2Value = Me.TextBox2.Text

        End If
        If Me.TextBox3.Focused = True Then
            Me.TextBox3.Text = Me.TextBox3.Text + "6"
            If Me.TextBox3.Text > 10000 Then
                Me.TextBox3.Text = "6"
            End If
            textbox3Value = Me.TextBox3.Text

        End If
        If Me.TextBox4b.Focused = True Then
            Me.TextBox4b.Text = Me.TextBox4b.Text + "6"
            If Me.TextBox4b.Text > 10000 Then
                Me.TextBox4b.Text = "6"
            End If
            textbox4bValue = Me.TextBox4b.Text

        End If
        If Me.TextBox5.Focused = True Then
            Me.TextBox5.Text = Me.TextBox5.Text + "6"
            If Me.TextBox5.Text > 10000 Then
                Me.TextBox5.Text = "6"
            End If
            textbox5Value = Me.TextBox5.Text

        End If
        If Me.TextBox6.Focused = True Then
            Me.TextBox6.Text = Me.TextBox6.Text + "6"
            If Me.TextBox6.Text > 10000 Then
                Me.TextBox6.Text = "6"
            End If
            textbox6Value = Me.TextBox6.Text

        End If
        If Me.TextBox7b.Focused = True Then
            Me.TextBox7b.Text = Me.TextBox7b.Text + "6"
            If Me.TextBox7b.Text > 10000 Then
                Me.TextBox7b.Text = "6"
            End If
            textbox7bValue = Me.TextBox7b.Text

        End If
        If Me.TextBox8.Focused = True Then
            Me.TextBox8.Text = Me.TextBox8.Text + "6"
            If Me.TextBox8.Text > 10000 Then
                Me.TextBox8.Text = "6"
            End If
            textbox8Value = Me.TextBox8.Text

        End If
        If Me.TextBox9.Focused = True Then
            Me.TextBox9.Text = Me.TextBox9.Text + "6"
            If Me.TextBox9.Text > 10000 Then
                Me.TextBox9.Text = "6"
            End If
            textbox9Value = Me.TextBox9.Text

        End If
    End Sub
    ''' <summary>
    ''' Digit 7, handled like digit 1; "70" becomes "707", and a box showing "7000" would reach
    ''' 70007 and restart at "7".
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0
        If Me.TextBox1.Focused = True Then
            Me.TextBox1.Text = Me.TextBox1.Text + "7"
            If Me.TextBox1.Text > 10000 Then
                Me.TextBox1.Text = "7"
            End If
            textbox1Value = Me.TextBox1.Text

        End If
        If Me.TextBox2.Focused = True Then
            Me.TextBox2.Text = Me.TextBox2.Text + "7"
            If Me.TextBox2.Text > 10000 Then
                Me.TextBox2.Text = "7"
            End If
            textbox2Value = Me.TextBox2.Text

        End If
        If Me.TextBox3.Focused = True Then
            Me.TextBox3.Text = Me.TextBox3.Text + "7"
            If Me.TextBox3.Text > 10000 Then
                Me.TextBox3.Text = "7"
            End If
            textbox3Value = Me.TextBox3.Text

        End If
        If Me.TextBox4b.Focused = True Then
            Me.TextBox4b.Text = Me.TextBox4b.Text + "7"
            If Me.TextBox4b.Text > 10000 Then
                Me.TextBox4b.Text = "7"
            End If
            textbox4bValue = Me.TextBox4b.Text

        End If
        If Me.TextBox5.Focused = True Then
            Me.TextBox5.Text = Me.TextBox5.Text + "7"
            If Me.TextBox5.Text > 10000 Then
                Me.TextBox5.Text = "7"
            End If
            textbox5Value = Me.TextBox5.Text

        End If
        If Me.TextBox6.Focused = True Then
            Me.TextBox6.Text = Me.TextBox6.Text + "7"
            If Me.TextBox6.Text > 10000 Then
                Me.TextBox6.Text = "7"
            End If
            textbox6Value = Me.TextBox6.Text

        End If
        If Me.TextBox7b.Focused = True Then
            Me.TextBox7b.Text = Me.TextBox7b.Text + "7"
            If Me.TextBox7b.Text > 10000 Then
                Me.TextBox7b.Text = "7"
            End If
            textbox7bValue = Me.TextBox7b.Text

        End If
        If Me.TextBox8.Focused = True Then
            Me.TextBox8.Text = Me.TextBox8.Text + "7"
            If Me.TextBox8.Text > 10000 Then
                Me.TextBox8.Text = "7"
            End If
            textbox8Value = Me.TextBox8.Text

        End If
        If Me.TextBox9.Focused = True Then
            Me.TextBox9.Text = Me.TextBox9.Text + "7"
            If Me.TextBox9.Text > 10000 Then
                Me.TextBox9.Text = "7"
            End If
            textbox9Value = Me.TextBox9.Text

        End If
    End Sub
    ''' <summary>
    ''' Digit 8, handled like digit 1; "18" becomes "188", while "8888" would reach 88888 and
    ''' restart at "8".
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0
        If Me.TextBox1.Focused = True Then
            Me.TextBox1.Text = Me.TextBox1.Text + "8"
            If Me.TextBox1.Text > 10000 Then
                Me.TextBox1.Text = "8"
            End If
            textbox1Value = Me.TextBox1.Text

        End If
        If Me.TextBox2.Focused = True Then
            Me.TextBox2.Text = Me.TextBox2.Text + "8"
            If Me.TextBox2.Text > 10000 Then
                Me.TextBox2.Text = "8"
            End If
            textbox2Value = Me.TextBox2.Text

        End If
        If Me.TextBox3.Focused = True Then
            Me.TextBox3.Text = Me.TextBox3.Text + "8"
            If Me.TextBox3.Text > 10000 Then
                Me.TextBox3.Text = "8"
            End If
            textbox3Value = Me.TextBox3.Text

        End If
        If Me.TextBox4b.Focused = True Then
            Me.TextBox4b.Text = Me.TextBox4b.Text + "8"
            If Me.TextBox4b.Text > 10000 Then
                Me.TextBox4b.Text = "8"
            End If
            textbox4bValue = Me.TextBox4b.Text

        End If
        If Me.TextBox5.Focused = True Then
            Me.TextBox5.Text = Me.TextBox5.Text + "8"
            If Me.TextBox5.Text > 10000 Then
                Me.TextBox5.Text = "8"
            End If
            textbox5Value = Me.TextBox5.Text

        End If
        If Me.TextBox6.Focused = True Then
            Me.TextBox6.Text = Me.TextBox6.Text + "8"
            If Me.TextBox6.Text > 10000 Then
                Me.TextBox6.Text = "8"
            End If
            textbox6Value = Me.TextBox6.Text

        End If
        If Me.TextBox7b.Focused = True Then
            Me.TextBox7b.Text = Me.TextBox7b.Text + "8"
            If Me.TextBox7b.Text > 10000 Then
                Me.TextBox7b.Text = "8"
            End If
            textbox7bValue = Me.TextBox7b.Text

        End If
        If Me.TextBox8.Focused = True Then
            Me.TextBox8.Text = Me.TextBox8.Text + "8"
            If Me.TextBox8.Text > 10000 Then
                Me.TextBox8.Text = "8"
            End If
            textbox8Value = Me.TextBox8.Text

        End If
        If Me.TextBox9.Focused = True Then
            Me.TextBox9.Text = Me.TextBox9.Text + "8"
            If Me.TextBox9.Text > 10000 Then
                Me.TextBox9.Text = "8"
            End If
            textbox9Value = Me.TextBox9.Text

        End If
    End Sub
    ''' <summary>
    ''' Digit 9, handled like digit 1; "1" becomes "19", while "9999" would reach 99999 and restart
    ''' at "9".
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0
        If Me.TextBox1.Focused = True Then
            Me.TextBox1.Text = Me.TextBox1.Text + "9"
            If Me.TextBox1.Text > 10000 Then
                Me.TextBox1.Text = "9"
            End If
            textbox1Value = Me.TextBox1.Text

        End If
        If Me.TextBox2.Focused = True Then
            Me.TextBox2.Text = Me.TextBox2.Text + "9"
            If Me.TextBox2.Text > 10000 Then
                Me.TextBox2.Text = "9"
            End If
            textbox2Value = Me.TextBox2.Text

        End If
        If Me.TextBox3.Focused = True Then
            Me.TextBox3.Text = Me.TextBox3.Text + "9"
            If Me.TextBox3.Text > 10000 Then
                Me.TextBox3.Text = "9"
            End If
            textbox3Value = Me.TextBox3.Text

        End If
        If Me.TextBox4b.Focused = True Then
            Me.TextBox4b.Text = Me.TextBox4b.Text + "9"
            If Me.TextBox4b.Text > 10000 Then
                Me.TextBox4b.Text = "9"
            End If
            textbox4bValue = Me.TextBox4b.Text

        End If
        If Me.TextBox5.Focused = True Then
            Me.TextBox5.Text = Me.TextBox5.Text + "9"
            If Me.TextBox5.Text > 10000 Then
                Me.TextBox5.Text = "9"
            End If
            textbox5Value = Me.TextBox5.Text

        End If
        If Me.TextBox6.Focused = True Then
            Me.TextBox6.Text = Me.TextBox6.Text + "9"
            If Me.TextBox6.Text > 10000 Then
                Me.TextBox6.Text = "9"
            End If
            textbox6Value = Me.TextBox6.Text

        End If
        If Me.TextBox7b.Focused = True Then
            Me.TextBox7b.Text = Me.TextBox7b.Text + "9"
            If Me.TextBox7b.Text > 10000 Then
                Me.TextBox7b.Text = "9"
            End If
            textbox7bValue = Me.TextBox7b.Text

        End If
        If Me.TextBox8.Focused = True Then
            Me.TextBox8.Text = Me.TextBox8.Text + "9"
            If Me.TextBox8.Text > 10000 Then
                Me.TextBox8.Text = "9"
            End If
            textbox8Value = Me.TextBox8.Text

        End If
        If Me.TextBox9.Focused = True Then
            Me.TextBox9.Text = Me.TextBox9.Text + "9"
            If Me.TextBox9.Text > 10000 Then
                Me.TextBox9.Text = "9"
            End If
            textbox9Value = Me.TextBox9.Text

        End If
    End Sub
    ''' <summary>
    ''' Digit 0, handled like digit 1. An empty box becomes "0"; "1000" becomes "10000", equal to
    ''' the cap and therefore kept, while "10000" becomes "100000" and resets to "0" with a field of
    ''' 0.
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If Me.TextBox1.Focused = True Then
            Me.TextBox1.Text = Me.TextBox1.Text + "0"
            If Me.TextBox1.Text > 10000 Then
                Me.TextBox1.Text = "0"
            End If
            textbox1Value = Me.TextBox1.Text

        End If
        If Me.TextBox2.Focused = True Then
            Me.TextBox2.Text = Me.TextBox2.Text + "0"
            If Me.TextBox2.Text > 10000 Then
                Me.TextBox2.Text = "0"
            End If
            textbox2Value = Me.TextBox2.Text

        End If
        If Me.TextBox3.Focused = True Then
            Me.TextBox3.Text = Me.TextBox3.Text + "0"
            If Me.TextBox3.Text > 10000 Then
                Me.TextBox3.Text = "0"
            End If
            textbox3Value = Me.TextBox3.Text

        End If
        If Me.TextBox4b.Focused = True Then
            Me.TextBox4b.Text = Me.TextBox4b.Text + "0"
            If Me.TextBox4b.Text > 10000 Then
                Me.TextBox4b.Text = "0"
            End If
            textbox4bValue = Me.TextBox4b.Text

        End If
        If Me.TextBox5.Focused = True Then
            Me.TextBox5.Text = Me.TextBox5.Text + "0"
            If Me.TextBox5.Text > 10000 Then
                Me.TextBox5.Text = "0"
            End If
            textbox5Value = Me.TextBox5.Text

        End If
        If Me.TextBox6.Focused = True Then
            Me.TextBox6.Text = Me.TextBox6.Text + "0"
            If Me.TextBox6.Text > 10000 Then
                Me.TextBox6.Text = "0"
            End If
            textbox6Value = Me.TextBox6.Text

        End If
        If Me.TextBox7b.Focused = True Then
            Me.TextBox7b.Text = Me.TextBox7b.Text + "0"
            If Me.TextBox7b.Text > 10000 Then
                Me.TextBox7b.Text = "0"
            End If
            textbox7bValue = Me.TextBox7b.Text

        End If
        If Me.TextBox8.Focused = True Then
            Me.TextBox8.Text = Me.TextBox8.Text + "0"
            If Me.TextBox8.Text > 10000 Then
                Me.TextBox8.Text = "0"
            End If
            textbox8Value = Me.TextBox8.Text

        End If
        If Me.TextBox9.Focused = True Then
            Me.TextBox9.Text = Me.TextBox9.Text + "0"
            If Me.TextBox9.Text > 10000 Then
                Me.TextBox9.Text = "0"
            End If
            textbox9Value = Me.TextBox9.Text

        End If
    End Sub
    ''' <summary>
    ''' Clear picture. The first press empties only the focused box and sets clrcounter to 1; a
    ''' second press straight after, with no digit press or focus change in between, empties all
    ''' nine boxes and their fields.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        ' This check runs before the per-box checks, so on the second press the full clear happens
        ' first.
        If clrcounter = 1 Then
            Me.TextBox1.Text = ""
            textbox1Value = 0
            Me.TextBox2.Text = ""
            textbox2Value = 0
            Me.TextBox3.Text = ""
            textbox3Value = 0
            Me.TextBox4b.Text = ""
            textbox4bValue = 0
            Me.TextBox5.Text = ""
            textbox5Value = 0
            Me.TextBox6.Text = ""
            textbox6Value = 0
            Me.TextBox7b.Text = ""
            textbox7bValue = 0
            Me.TextBox8.Text = ""
            textbox8Value = 0
            Me.TextBox9.Text = ""
            textbox9Value = 0
            clrcounter = 0
            ' After the full clear, focus goes to TextBox1 and the checks below still run; if
            ' TextBox1 now holds focus it is emptied again and clrcounter ends at 1, so one more
            ' press clears all boxes again.
            TextBox1.Focus()
        End If
        If Me.TextBox1.Focused = True Then
            Me.TextBox1.Text = ""
            textbox1Value = 0
            clrcounter = 1
        End If
        If Me.TextBox2.Focused = True Then
            Me.TextBox2.Text = ""
            textbox2Value = 0
            clrcounter = 1
        End If
        If Me.TextBox3.Focused = True Then
            Me.TextBox3.Text = ""
            textbox3Value = 0
            clrcounter = 1
        End If
        If Me.TextBox4b.Focused = True Then
            Me.TextBox4b.Text = ""
            textbox4bValue = 0
            clrcounter = 1
        End If
        If Me.TextBox5.Focused = True Then
            Me.TextBox5.Text = ""
            textbox5Value = 0
            clrcounter = 1
        End If
        If Me.TextBox6.Focused = True Then
            Me.TextBox6.Text = ""
            textbox6Value = 0
            clrcounter = 1
        End If
        If Me.TextBox7b.Focused = True Then
            Me.TextBox7b.Text = ""
            textbox7bValue = 0
            clrcounter = 1
        End If
        If Me.TextBox8.Focused = True Then
            Me.TextBox8.Text = ""
            textbox8Value = 0
            clrcounter = 1
        End If
        If Me.TextBox9.Focused = True Then
            Me.TextBox9.Text = ""
            textbox9Value = 0
            clrcounter = 1
        End If
    End Sub
    ''' <summary>
    ''' Moving into a box cancels a pending clear-all, so the second clear press counts only while
    ''' the same box keeps focus; this handler and the eight below all do the same for their own
    ''' box.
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
    ''' Next-box picture: moves focus one box along the ring 1, 2, 3, 4b, 5, 6, 7b, 8, 9 and back to
    ''' 1; with no box focused it does nothing.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' c stops the chain after one move: without it, focusing TextBox2 in the first block would
        ' make the second block see TextBox2 focused and move on to TextBox3, and so on down the
        ' list.
        Dim c As Integer = 0
        If Me.TextBox1.Focused = True And c = 0 Then
            Me.TextBox2.Focus()
            c = 1
        End If
        If Me.TextBox2.Focused = True And c = 0 Then
            Me.TextBox3.Focus()
            c = 1
        End If
        If Me.TextBox3.Focused = True And c = 0 Then
            Me.TextBox4b.Focus()
            c = 1
        End If
        If Me.TextBox4b.Focused = True And c = 0 Then
            Me.TextBox5.Focus()
            c = 1
        End If
        If Me.TextBox5.Focused = True And c = 0 Then
            Me.TextBox6.Focus()
            c = 1
        End If
        If Me.TextBox6.Focused = True And c = 0 Then
            Me.TextBox7b.Focus()
            c = 1
        End If
        If Me.TextBox7b.Focused = True And c = 0 Then
            Me.TextBox8.Focus()
            c = 1
        End If
        If Me.TextBox8.Focused = True And c = 0 Then
            Me.TextBox9.Focus()
            c = 1
        End If
        ' TextBox9 wraps round to TextBox1; this is the last block, so no later check can move
        ' focus again in the same press.
        If Me.TextBox9.Focused = True And c = 0 Then
            Me.TextBox1.Focus()
            c = 1
        End If
    End Sub
    ''' <summary>
    ''' Save picture: fills blanks with 0, inserts the three rows, then asks whether more sets
    ''' follow and empties the boxes on either answer.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        ' Entry is refused while savecounter is 1; it is set before any message box can give the
        ' user a chance to click again.
        If savecounter = 0 Then
            savecounter = 1
            Dim result As MsgBoxResult

            ' A blank box is saved as 0: assigning the Integer 0 to Text stores "0", so the
            ' conversions below get no empty string from these boxes.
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
            ' Re-reads every box so the fields reflect the text being saved, including boxes just
            ' set to 0 and boxes filled by autofill, which changes only the text.
            textbox1Value = TextBox1.Text
            textbox2Value = TextBox2.Text
            textbox3Value = TextBox3.Text
            textbox4bValue = TextBox4b.Text
            textbox5Value = TextBox5.Text
            textbox6Value = TextBox6.Text
            textbox7bValue = TextBox7b.Text
            textbox8Value = TextBox8.Text
            textbox9Value = TextBox9.Text

            'load sql variables with data
            exSet1 = textbox1Value
            exWeight1 = textbox2Value
            exReps1 = textbox3Value
            exSet2 = textbox4bValue
            exWeight2 = textbox5Value
            exReps2 = textbox6Value
            exSet3 = textbox7bValue
            exWeight3 = textbox8Value
            exReps3 = textbox9Value
            '**********************************************
            exSet1 = textbox1Value
            exWeight1 = textbox2Value
            exReps1 = textbox3Value
            exSet2 = textbox4bValue
            exWeight2 = textbox5Value
            exReps2 = textbox6Value
            exSet3 = textbox7bValue
            exWeight3 = textbox8Value
            exReps3 = textbox9Value

            ' Date.Today has no time part, so every save made on one day carries the same date
            ' value. In autofill's ordering, rows from one day therefore sort by exercise_id alone.
            workout_date = Date.Today()
            ' Every row is saved under this one fixed user_name value.
            user_name = "xxx"
            ' Must match the text autofill searches for, since autofill selects rows by exact
            ' exercise name.
            thisexercise = "Rear Leg Scissors"
            Dim sqlConn As SqlCeConnection
            sqlConn = Nothing

            Try

                ' Creating the connection does not open it; it is opened just before the first
                ' insert and then shared by all three.
                sqlConn = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")

                ' Three separate commands, one per row, all bound to the same connection.
                Dim cmd As System.Data.SqlServerCe.SqlCeCommand = sqlConn.CreateCommand()
                Dim cmd2 As System.Data.SqlServerCe.SqlCeCommand = sqlConn.CreateCommand()
                Dim cmd3 As System.Data.SqlServerCe.SqlCeCommand = sqlConn.CreateCommand()

                ' The ? markers are filled in the order the parameters are added below, so that
                ' order must match the column list; the names serve only to look parameters up
                ' when setting their values.
                cmd.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                ' user_name and exercise are declared NChar with lengths 30 and 35; the exercise
                ' text set above is 17 characters.
                cmd.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("user_name", System.Data.SqlDbType.NChar, 30))
                cmd.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", System.Data.SqlDbType.DateTime))
                cmd.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", System.Data.SqlDbType.NChar, 35))
                cmd.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("set_number", System.Data.SqlDbType.Int))
                cmd.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("weight", System.Data.SqlDbType.Int))
                cmd.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("reps", System.Data.SqlDbType.Int))

                ' First row: set, weight and reps from TextBox1, TextBox2 and TextBox3.
                cmd.Parameters("user_name").Value = CType(user_name, String)
                cmd.Parameters("date").Value = CType(workout_date, DateTime)
                cmd.Parameters("exercise").Value = CType(thisexercise, String)
                cmd.Parameters("set_number").Value = CType(exSet1, Integer)
                cmd.Parameters("weight").Value = CType(exWeight1, Integer)
                cmd.Parameters("reps").Value = CType(exReps1, Integer)
                ' Opened here, after the first command is built, and left open for cmd2 and cmd3.
                sqlConn.Open()
                ' No transaction is used, so each insert commits on its own; if a later insert
                ' throws, rows already written stay in the table.
                cmd.ExecuteNonQuery()

                ' Second row: values from TextBox4b, TextBox5 and TextBox6, with the same
                ' statement and parameter order as the first.
                cmd2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                cmd2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("user_name", System.Data.SqlDbType.NChar, 30))
                cmd2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", System.Data.SqlDbType.DateTime))
                cmd2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", System.Data.SqlDbType.NChar, 35))
                cmd2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("set_number", System.Data.SqlDbType.Int))
                cmd2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("weight", System.Data.SqlDbType.Int))
                cmd2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("reps", System.Data.SqlDbType.Int))

                cmd2.Parameters("user_name").Value = CType(user_name, String)
                cmd2.Parameters("date").Value = CType(workout_date, DateTime)
                cmd2.Parameters("exercise").Value = CType(thisexercise, String)
                cmd2.Parameters("set_number").Value = CType(exSet2, Integer)
                cmd2.Parameters("weight").Value = CType(exWeight2, Integer)
                cmd2.Parameters("reps").Value = CType(exReps2, Integer)
                ' Runs on the connection opened for the first insert; it is not reopened.
                cmd2.ExecuteNonQuery()

                ' Third row, from TextBox7b, TextBox8 and TextBox9; autofill puts this row's
                ' values in its SET3, WEIGHT3 and REPS3 fields and so back into the same three
                ' boxes.
                cmd3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                cmd3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("user_name", System.Data.SqlDbType.NChar, 30))
                cmd3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", System.Data.SqlDbType.DateTime))
                cmd3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", System.Data.SqlDbType.NChar, 35))
                cmd3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("set_number", System.Data.SqlDbType.Int))
                cmd3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("weight", System.Data.SqlDbType.Int))
                cmd3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("reps", System.Data.SqlDbType.Int))

                cmd3.Parameters("user_name").Value = CType(user_name, String)
                cmd3.Parameters("date").Value = CType(workout_date, DateTime)
                cmd3.Parameters("exercise").Value = CType(thisexercise, String)
                cmd3.Parameters("set_number").Value = CType(exSet3, Integer)
                cmd3.Parameters("weight").Value = CType(exWeight3, Integer)
                cmd3.Parameters("reps").Value = CType(exReps3, Integer)
                cmd3.ExecuteNonQuery()

            Catch ex As SqlCeException
                ' On a database error the user sees the message, savecounter is released and the
                ' handler leaves; the boxes keep their text, with blanks now showing 0, so the
                ' save can be tried again.
                MsgBox("Your " + thisexercise + " sets could not be saved. " + ex.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                savecounter = 0
                Exit Sub

            Finally
                ' This Finally also runs on the Exit Sub above, so an open connection is closed on
                ' both the success and the error path.
                If sqlConn.State = ConnectionState.Open Then
                    sqlConn.Close()
                End If

            End Try

            ' Reached only after all three inserts succeeded.
            result = MsgBox("Your " + thisexercise + " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")
            ' Yes keeps the form up for another round: boxes and fields are emptied and focus
            ' returns to TextBox1.
            If result = MsgBoxResult.Yes Then

                Me.TextBox1.Text = ""
                textbox1Value = 0

                Me.TextBox2.Text = ""
                textbox2Value = 0

                Me.TextBox3.Text = ""
                textbox3Value = 0

                Me.TextBox4b.Text = ""
                textbox4bValue = 0

                Me.TextBox5.Text = ""
                textbox5Value = 0

                Me.TextBox6.Text = ""
                textbox6Value = 0

                Me.TextBox7b.Text = ""
                textbox7bValue = 0

                Me.TextBox8.Text = ""
                textbox8Value = 0

                Me.TextBox9.Text = ""
                textbox9Value = 0

                ' After a check has run autofill, checkboxcounter is 1, so this change takes the
                ' check handler's clearing branch and returns the counter to 0; if the box was
                ' already unchecked, no change event fires and the counter keeps its value.
                CheckBox1.CheckState = System.Windows.Forms.CheckState.Unchecked

                TextBox1.Focus()

            End If

            ' No empties the form the same way and then hides it rather than closing it, so this
            ' instance and its fields stay in memory.
            If result = MsgBoxResult.No Then

                Me.TextBox1.Text = ""
                textbox1Value = 0

                Me.TextBox2.Text = ""
                textbox2Value = 0

                Me.TextBox3.Text = ""
                textbox3Value = 0

                Me.TextBox4b.Text = ""
                textbox4bValue = 0

                Me.TextBox5.Text = ""
                textbox5Value = 0

                Me.TextBox6.Text = ""
                textbox6Value = 0

                Me.TextBox7b.Text = ""
                textbox7bValue = 0

                Me.TextBox8.Text = ""
                textbox8Value = 0

                Me.TextBox9.Text = ""
                textbox9Value = 0

                CheckBox1.CheckState = System.Windows.Forms.CheckState.Unchecked
                ' Hide, not Close: when this form is the one passed to Application.Run in Main,
                ' closing it would end the message loop.
                Me.Hide()

            End If
            ' Released after either answer; the error path released it in the Catch instead.
            savecounter = 0
        End If
    End Sub
    ''' <summary>
    ''' Alternates by counting changes: the first change, normally a check, runs autofill, and the
    ''' next, normally an uncheck, empties all boxes and fields and refocuses TextBox1.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged

        If checkboxcounter = 0 Then
            autofill()
            ' Raised only after autofill returns, so if autofill throws, the counter stays 0 and
            ' the next change runs autofill again.
            checkboxcounter = checkboxcounter + 1
        Else
            ' Clearing branch: leaves the form as on a fresh start, with every box blank and every
            ' field 0.
            Me.TextBox1.Text = ""
            textbox1Value = 0
            Me.TextBox2.Text = ""
            textbox2Value = 0
            Me.TextBox3.Text = ""
            textbox3Value = 0
            Me.TextBox4b.Text = ""
            textbox4bValue = 0
            Me.TextBox5.Text = ""
            textbox5Value = 0
            Me.TextBox6.Text = ""
            textbox6Value = 0
            Me.TextBox7b.Text = ""
            textbox7bValue = 0
            Me.TextBox8.Text = ""
            textbox8Value = 0
            Me.TextBox9.Text = ""
            textbox9Value = 0
            Me.TextBox1.Focus()
            ' Back to 0 so the next change runs autofill again.
            checkboxcounter = 0
        End If

    End Sub
    ''' <summary>
    ''' Fills the nine boxes from the three lines of the last save for this exercise. It
    ''' opens and closes its own connection.
    ''' </summary>
    Public Sub autofill()
        Dim sqlComm As SqlCeCommand
        Dim sqlConn As SqlCeConnection
        Dim sqlRead As SqlCeDataReader
        ' Row counter starting at 1; it picks which group of fields a row fills, and if it is
        ' still 1 after the loop, no row came back.
        Dim intcount As Integer = 1
        ' Date of the first row read; later rows count only while they share this date.
        Dim lastDate As Date
        ' Same text the save handler writes, so the WHERE clause finds this exercise's rows.
        thisexercise = "Rear Leg Scissors"
        ' Zeroed first so that a day with fewer than three rows, or with no rows, leaves the
        ' unfilled groups at 0, and these show as blank boxes below.
        SET1 = 0 : WEIGHT1 = 0 : REPS1 = 0
        SET2 = 0 : WEIGHT2 = 0 : REPS2 = 0
        SET3 = 0 : WEIGHT3 = 0 : REPS3 = 0
        ' Only the box text is set by this method, never the textbox Value fields; the save
        ' handler re-reads the boxes, so a save made after autofill still uses the filled numbers.
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""
        sqlConn = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        sqlConn.Open()
        ' Rows are ordered newest date first, then newest row first, and the loop keeps only the
        ' first three of the newest date. Each save writes its three lines, wholly blank ones as 0,
        ' 0 and 0, so these are the last save's lines, third line first.
        Dim strSQL As String = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        strSQL = strSQL & "(exercise = ?"
        strSQL += ")  ORDER BY date DESC,exercise_id DESC"
        sqlComm = New SqlCeCommand(strSQL, sqlConn)
        ' The exercise name goes in as a parameter that fills the single ? marker.
        sqlComm.Parameters.Add(New SqlCeParameter("exercise", thisexercise))
        sqlRead = sqlComm.ExecuteReader()

        ' Example, if exercise_id grows with each insert: two saves today wrote ids 10, 11, 12 and
        ' then 13, 14, 15; rows come back as 15, 14, 13, 12, 11, 10, so 15 fills the 3 fields, 14
        ' the 2 fields, 13 the 1 fields, and 12 to 10 are read but not used.
        While sqlRead.Read

            ' The first row fixes the date that the rest must share.
            If intcount = 1 Then lastDate = sqlRead("date")
            ' A different date ends the read; the rows are sorted by date first, so every row
            ' after this one is older and no older day's rows mix in.
            If sqlRead("date") <> lastDate Then Exit While
            ' Rows past the third of the newest day reach none of these branches; the loop keeps
            ' reading them until the date changes or the rows run out.
            If intcount = 3 Then
                SET1 = sqlRead("set_number")
                WEIGHT1 = sqlRead("weight")
                REPS1 = sqlRead("reps")
            ElseIf intcount = 2 Then
                SET2 = sqlRead("set_number")
                WEIGHT2 = sqlRead("weight")
                REPS2 = sqlRead("reps")
            ElseIf intcount = 1 Then
                SET3 = sqlRead("set_number")
                WEIGHT3 = sqlRead("weight")
                REPS3 = sqlRead("reps")

            End If
            intcount = intcount + 1
        End While
        ' The reader is closed before the connection it reads from.
        sqlRead.Close()
        sqlConn.Close()
        ' intcount is still 1 when no row was read. The boxes are still filled below either way.
        If intcount = 1 Then
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")

        End If
        ' Integer to text, then 0 becomes blank: a box left blank at save time was stored as 0 and
        ' comes back blank, and a 0 entered on purpose also comes back blank.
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
