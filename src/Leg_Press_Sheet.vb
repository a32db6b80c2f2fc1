' Runs a touch-screen entry sheet for one exercise, three lines of set number, weight and reps,
' and writes them to a local SQL Server Compact database. Picture boxes act as a keypad: the digit
' handlers add a digit to the focused text box, one handler moves focus to the next box, and one
' clears boxes in two stages through the shared clrcounter flag. The save handler turns the nine
' box texts into three rows of the workout_ppc table. Checking the box calls autofill, which reads
' the newest saved date back into the nine boxes. The next check-state change clears them again.
Imports System.Data.Odbc
Imports System.Data.SqlServerCe
Imports System.Data.SqlClient

Partial Public Class Leg_Press_Sheet

    ''' <summary>
    ''' The designer call has to come before any handler runs, because every handler below reads or
    ''' writes the text boxes and picture boxes that InitializeComponent creates.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' These nine integers follow the boxes in grid order. TextBox1, TextBox2 and TextBox3 are set,
    ''' weight and reps of the first line. TextBox4b, TextBox5 and TextBox6 are the second line, and
    ''' TextBox7b, TextBox8 and TextBox9 the third, as the save handler maps them. The digit and
    ''' clear handlers update them, but the save handler parses the box texts again before it uses
    ''' them.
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
    ''' A value of 1 means the last clear press emptied only the focused box, so the next clear
    ''' press empties all nine. Any digit press and any box gaining focus set it back to 0, so the
    ''' full clear needs two clear presses in a row.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' This is set to 1 for the length of one save, so a save press that arrives while it is 1 does
    ''' nothing. It is put back to 0 when the save fails or after the closing dialog is answered.
    ''' </summary>
    Dim savecounter As Integer = 0

    ''' <summary>
    ''' These are the values bound to the insert parameters. The save handler sets the user name and
    ''' exercise to fixed strings and the date to the current day.
    ''' </summary>
    Dim user_name As String
    Dim workout_date As Date
    Dim thisexercise As String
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
    ''' A value of 0 means the next check-state change recalls saved rows, and 1 means it clears the
    ''' boxes. It flips on every change event, whether the change comes from the user or from code.
    ''' </summary>
    Dim checkboxcounter As Integer = 0
    ''' <summary>
    ''' autofill fills these from the database. The SET1, WEIGHT1 and REPS1 group is shown in the
    ''' first-line boxes, and SET3, WEIGHT3 and REPS3 in the third-line boxes.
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

    ''' <summary>
    ''' Entry point. Application.Run shows this form and runs the message loop until the form
    ''' closes.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New Leg_Press_Sheet)


    End Sub

    ''' <summary>
    ''' Opens a new wizard form. If the reference already holds one, that form is closed before the
    ''' reference is replaced, so the new instance is the one left shown.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If (frmWorkoutWizard Is Nothing) Then
            frmWorkoutWizard = New WorkoutWizard
        Else
            frmWorkoutWizard.Close()
            frmWorkoutWizard = New WorkoutWizard
        End If
        frmWorkoutWizard.Show()
    End Sub
    ''' <summary>
    ''' Puts the caret in the first set box so that keypad presses have a target from the start.
    ''' </summary>
    Private Sub Leg_Press_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        TextBox1.Focus()
    End Sub
    ''' <summary>
    ''' The keypad key for 1. Each of the nine box checks below is independent, but only the focused
    ''' box matches, so one box at most changes. If no box has focus, the press only resets
    ''' clrcounter.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' A digit press disarms the pending clear-all, so a later clear press empties only one box
        ' again.
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "1"
            ' The text is compared with 10000 as a number. It cannot be empty here, because a
            ' digit was just appended. Example: "1000" plus "1" gives "10001", which is over
            ' 10000, so the box restarts at "1". "1000" plus "0" gives "10000", which is kept, so
            ' 10000 is the largest value a box can hold.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If
            ' The mirror field gets the parsed value. Leading zeros survive only in the text: "0"
            ' then "5" shows "05" and stores 5.
            textbox1Value = CType(TextBox1.Text, Integer)

        End If
        ' The same append, limit and parse steps as for TextBox1, applied to TextBox2. The blocks
        ' that follow do the same for each of the other boxes.
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "1"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "1"
            End If
            textbox2Value = CType(TextBox2.Text, Integer)


        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "1"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "1"
            End If

            textbox3Value = CType(TextBox3.Text, Integer)

        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "1"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "1"
            End If
            textbox4bValue = CType(TextBox4b.Text, Integer)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "1"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "1"
            End If
            textbox5Value = CType(TextBox5.Text, Integer)

        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "1"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "1"
            End If

            textbox6Value = CType(TextBox6.Text, Integer)

        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "1"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "1"
            End If
            textbox7bValue = CType(TextBox7b.Text, Integer)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "1"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "1"
            End If
            textbox8Value = CType(TextBox8.Text, Integer)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "1"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "1"
            End If
            textbox9Value = CType(TextBox9.Text, Integer)
        End If

    End Sub
    ''' <summary>
    ''' The keypad key for 2. It follows the same pattern as the key for 1: append to the focused
    ''' box, restart at "2" when the result is over 10000, then store the parsed value.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "2"
            ' Example: "9999" plus "2" gives "99992", which is over 10000, so the box becomes "2".
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "2"
            End If
            textbox1Value = CType(TextBox1.Text, Integer)



        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "2"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "2"
            End If
            textbox2Value = CType(TextBox2.Text, Integer)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "2"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "2"
            End If

            textbox3Value = CType(TextBox3.Text, Integer)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "2"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "2"
            End If
            textbox4bValue = CType(TextBox4b.Text, Integer)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "2"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "2"
            End If
            textbox5Value = CType(TextBox5.Text, Integer)

        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "2"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "2"
            End If
            textbox6Value = CType(TextBox6.Text, Integer)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "2"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "2"
            End If
            textbox7bValue = CType(TextBox7b.Text, Integer)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "2"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "2"
            End If
            textbox8Value = CType(TextBox8.Text, Integer)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "2"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "2"
            End If
            textbox9Value = CType(TextBox9.Text, Integer)
        End If

    End Sub
    ''' <summary>
    ''' The keypad key for 3. It works like the other digit keys, using "3" both as the appended
    ''' digit and as the restart value.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "3"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "3"
            End If

            textbox1Value = CType(TextBox1.Text, Integer)

        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "3"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "3"
            End If
            textbox2Value = CType(TextBox2.Text, Integer)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "3"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "3"
            End If

            textbox3Value = CType(TextBox3.Text, Integer)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "3"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "3"
            End If
            textbox4bValue = CType(TextBox4b.Text, Integer)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "3"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "3"
            End If
            textbox5Value = CType(TextBox5.Text, Integer)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "3"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "3"
            End If

            textbox6Value = CType(TextBox6.Text, Integer)

        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "3"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "3"
            End If
            textbox7bValue = CType(TextBox7b.Text, Integer)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "3"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "3"
            End If
            textbox8Value = CType(TextBox8.Text, Integer)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "3"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "3"
            End If
            textbox9Value = CType(TextBox9.Text, Integer)
        End If

    End Sub
    ''' <summary>
    ''' The keypad key for 4. It works like the other digit keys, using "4" both as the appended
    ''' digit and as the restart value.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "4"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "4"
            End If

            textbox1Value = CType(TextBox1.Text, Integer)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "4"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "4"
            End If
            textbox2Value = CType(TextBox2.Text, Integer)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "4"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "4"
            End If

            textbox3Value = CType(TextBox3.Text, Integer)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "4"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "4"
            End If
            textbox4bValue = CType(TextBox4b.Text, Integer)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "4"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "4"
            End If
            textbox5Value = CType(TextBox5.Text, Integer)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "4"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "4"
            End If

            textbox6Value = CType(TextBox6.Text, Integer)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "4"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "4"
            End If
            textbox7bValue = CType(TextBox7b.Text, Integer)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "4"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "4"
            End If
            textbox8Value = CType(TextBox8.Text, Integer)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "4"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "4"
            End If
            textbox9Value = CType(TextBox9.Text, Integer)
        End If

    End Sub
    ''' <summary>
    ''' The keypad key for 5. It works like the other digit keys, using "5" both as the appended
    ''' digit and as the restart value.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "5"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "5"
            End If

            textbox1Value = CType(TextBox1.Text, Integer)

        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "5"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "5"
            End If
            textbox2Value = CType(TextBox2.Text, Integer)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "5"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "5"
            End If

            textbox3Value = CType(TextBox3.Text, Integer)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "5"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "5"
            End If
            textbox4bValue = CType(TextBox4b.Text, Integer)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "5"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "5"
            End If
            textbox5Value = CType(TextBox5.Text, Integer)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "5"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "5"
            End If

            textbox6Value = CType(TextBox6.Text, Integer)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "5"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "5"
            End If
            textbox7bValue = CType(TextBox7b.Text, Integer)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "5"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "5"
            End If
            textbox8Value = CType(TextBox8.Text, Integer)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "5"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "5"
            End If
            textbox9Value = CType(TextBox9.Text, Integer)
        End If

    End Sub
    ''' <summary>
    ''' The keypad key for 6. It works like the other digit keys, using "6" both as the appended
    ''' digit and as the restart value.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "6"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "6"
            End If

            textbox1Value = CType(TextBox1.Text, Integer)

        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "6"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "6"
            End If
            textbox2Value = CType(TextBox2.Text, Integer)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "6"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "6"
            End If

            textbox3Value = CType(TextBox3.Text, Integer)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "6"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "6"
            End If
            textbox4bValue = CType(TextBox4b.Text, Integer)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "6"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "6"
            End If
            textbox5Value = CType(TextBox5.Text, Integer)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "6"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "6"
            End If

            textbox6Value = CType(TextBox6.Text, Integer)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "6"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "6"
            End If
            textbox7bValue = CType(TextBox7b.Text, Integer)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "6"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "6"
            End If
            textbox8Value = CType(TextBox8.Text, Integer)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "6"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "6"
            End If
            textbox9Value = CType(TextBox9.Text, Integer)
        End If

    End Sub
    ''' <summary>
    ''' The keypad key for 7. It works like the other digit keys, using "7" both as the appended
    ''' digit and as the restart value.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "7"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "7"
            End If

            textbox1Value = CType(TextBox1.Text, Integer)

        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "7"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "7"
            End If
            textbox2Value = CType(TextBox2.Text, Integer)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "7"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "7"
            End If

            textbox3Value = CType(TextBox3.Text, Integer)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "7"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "7"
            End If
            textbox4bValue = CType(TextBox4b.Text, Integer)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "7"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "7"
            End If
            textbox5Value = CType(TextBox5.Text, Integer)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "7"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "7"
            End If

            textbox6Value = CType(TextBox6.Text, Integer)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "7"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "7"
            End If
            textbox7bValue = CType(TextBox7b.Text, Integer)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "7"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "7"
            End If
            textbox8Value = CType(TextBox8.Text, Integer)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "7"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "7"
            End If
            textbox9Value = CType(TextBox9.Text, Integer)
        End If

    End Sub
    ''' <summary>
    ''' The keypad key for 8. It works like the other digit keys, using "8" both as the appended
    ''' digit and as the restart value.
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "8"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "8"
            End If
            textbox1Value = CType(TextBox1.Text, Integer)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "8"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "8"
            End If
            textbox2Value = CType(TextBox2.Text, Integer)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "8"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "8"
            End If

            textbox3Value = CType(TextBox3.Text, Integer)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "8"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "8"
            End If
            textbox4bValue = CType(TextBox4b.Text, Integer)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "8"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "8"
            End If
            textbox5Value = CType(TextBox5.Text, Integer)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "8"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "8"
            End If

            textbox6Value = CType(TextBox6.Text, Integer)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "8"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "8"
            End If
            textbox7bValue = CType(TextBox7b.Text, Integer)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "8"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "8"
            End If
            textbox8Value = CType(TextBox8.Text, Integer)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "8"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "8"
            End If
            textbox9Value = CType(TextBox9.Text, Integer)
        End If

    End Sub
    ''' <summary>
    ''' The keypad key for 9. It works like the other digit keys, using "9" both as the appended
    ''' digit and as the restart value.
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "9"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "9"
            End If
            textbox1Value = CType(TextBox1.Text, Integer)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "9"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "9"
            End If

            textbox2Value = CType(TextBox2.Text, Integer)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "9"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "9"
            End If
            textbox3Value = CType(TextBox3.Text, Integer)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "9"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "9"
            End If
            textbox4bValue = CType(TextBox4b.Text, Integer)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "9"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "9"
            End If
            textbox5Value = CType(TextBox5.Text, Integer)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "9"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "9"
            End If
            textbox6Value = CType(TextBox6.Text, Integer)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "9"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "9"
            End If

            textbox7bValue = CType(TextBox7b.Text, Integer)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "9"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "9"
            End If
            textbox8Value = CType(TextBox8.Text, Integer)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "9"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "9"
            End If
            textbox9Value = CType(TextBox9.Text, Integer)
        End If


    End Sub
    ''' <summary>
    ''' The keypad key for 0. When the result is over 10000 the box restarts at "0". Example: "1000"
    ''' plus "0" gives "10000", which is kept, but "10000" plus "0" gives "100000", so the box
    ''' becomes "0" and stores 0.
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "0"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "0"
            End If

            textbox1Value = CType(TextBox1.Text, Integer)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "0"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "0"
            End If
            textbox2Value = CType(TextBox2.Text, Integer)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "0"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "0"
            End If
            textbox3Value = CType(TextBox3.Text, Integer)

        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "0"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "0"
            End If
            textbox4bValue = CType(TextBox4b.Text, Integer)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "0"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "0"
            End If
            textbox5Value = CType(TextBox5.Text, Integer)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "0"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "0"
            End If
            textbox6Value = CType(TextBox6.Text, Integer)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "0"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "0"
            End If
            textbox7bValue = CType(TextBox7b.Text, Integer)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "0"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "0"
            End If
            textbox8Value = CType(TextBox8.Text, Integer)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "0"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "0"
            End If
            textbox9Value = CType(TextBox9.Text, Integer)
        End If

    End Sub
    ''' <summary>
    ''' The clear key. The first press empties the focused box and arms clrcounter. A second press
    ''' in a row, with no digit press and no focus change in between, empties all nine boxes.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        ' This block runs before the single-box checks below. That order matters: the single-box
        ' checks set clrcounter to 1, and running them first would make a single press clear
        ' everything.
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
            ' After the full clear, focus returns to TextBox1. The TextBox1 check below can then
            ' match as well, emptying the already empty box and setting clrcounter back to 1.
            TextBox1.Focus()
        End If
        ' Only the focused box is emptied. Setting clrcounter to 1 makes the next clear press a
        ' full clear.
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
    ''' Moving into any box disarms a pending full clear. The other eight GotFocus handlers below do
    ''' the same for their boxes.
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
    ''' The next key. It moves focus forward through the boxes in grid order: TextBox1, TextBox2,
    ''' TextBox3, TextBox4b, TextBox5, TextBox6, TextBox7b, TextBox8, TextBox9, and then back to
    ''' TextBox1.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' foc records that focus has already moved during this press. Without it, after TextBox1
        ' hands focus to TextBox2, the TextBox2 check below would also pass and push focus on to
        ' TextBox3, and so on down the chain.
        Dim foc As Integer = 0
        If TextBox1.Focused = True And foc = 0 Then
            TextBox2.Focus()
            foc = 1
        End If

        If TextBox2.Focused = True And foc = 0 Then
            TextBox3.Focus()
            foc = 1
        End If
        If TextBox3.Focused = True And foc = 0 Then
            TextBox4b.Focus()
            foc = 1
        End If
        If TextBox4b.Focused = True And foc = 0 Then
            TextBox5.Focus()
            foc = 1
        End If
        If TextBox5.Focused = True And foc = 0 Then
            TextBox6.Focus()
            foc = 1
        End If
        If TextBox6.Focused = True And foc = 0 Then
            TextBox7b.Focus()
            foc = 1
        End If
        If TextBox7b.Focused = True And foc = 0 Then
            TextBox8.Focus()
            foc = 1
        End If
        If TextBox8.Focused = True And foc = 0 Then
            TextBox9.Focus()
            foc = 1
        End If
        ' TextBox9 wraps around to TextBox1. Because it is the last check, the foc guard is what
        ' stops a move from an earlier box from reaching this one.
        If TextBox9.Focused = True And foc = 0 Then
            TextBox1.Focus()
            foc = 1
        End If
    End Sub
    ''' <summary>
    ''' The save key. It turns the nine boxes into three rows of workout_ppc, then asks whether more
    ''' sets will follow, and clears the sheet in both cases.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        ' A save press that arrives while savecounter is 1 skips the whole body.
        If savecounter = 0 Then
            savecounter = 1
            ' A blank box is written as 0 before parsing, so CType never sees an empty string. A
            ' line left fully blank is still saved as a row of zeros.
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


            ' The values are parsed again from the text rather than taken from the mirror fields,
            ' so values placed in the boxes by autofill, which sets only the text, are saved
            ' correctly.
            textbox1Value = CType(TextBox1.Text, Integer)
            textbox2Value = CType(TextBox2.Text, Integer)
            textbox3Value = CType(TextBox3.Text, Integer)
            textbox4bValue = CType(TextBox4b.Text, Integer)
            textbox5Value = CType(TextBox5.Text, Integer)
            textbox6Value = CType(TextBox6.Text, Integer)
            textbox7bValue = CType(TextBox7b.Text, Integer)
            textbox8Value = CType(TextBox8.Text, Integer)
            textbox9Value = CType(TextBox9.Text, Integer)
            ' Grid to row mapping. TextBox1, TextBox2 and TextBox3 become set, weight and reps of
            ' the first row. TextBox4b to TextBox6 become the second row, and TextBox7b to
            ' TextBox9 the third.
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
            ' Date.Today carries no time of day, so all three rows of one save share the same date
            ' value. Recall finds the newest day by that value.
            workout_date = Date.Today
            ' Every row written here carries this same fixed user name.
            user_name = "xxx"


            ' autofill filters on the exercise string that is stored here, so the two must stay
            ' the same for saved rows to be recalled.
            thisexercise = "Leg Press"

            Dim conn As SqlCeConnection = Nothing
            Try

                ' This is the same database file that autofill opens, given as a path on the
                ' device.
                conn = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
                Dim cmd As SqlCeCommand = conn.CreateCommand()

                'beginning of save routine.....

                Dim cmd2 As SqlCeCommand = conn.CreateCommand()
                Dim cmd3 As SqlCeCommand = conn.CreateCommand()

                ' SqlCeCommand binds "?" markers by position. The parameters must therefore be
                ' added in the same order as the column list: user_name, date, exercise,
                ' set_number, weight, reps.
                cmd.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                ' The lengths 30 and 35 give the sizes of the two fixed-length text columns. The
                ' NChar type pads shorter values.
                cmd.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                cmd.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                cmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                cmd.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                cmd.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                cmd.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                ' Values are set by parameter name after all six have been added. The name only
                ' finds the parameter, while its position decides which marker it fills.
                cmd.Parameters("user_name").Value = user_name
                cmd.Parameters("date").Value = workout_date
                cmd.Parameters("exercise").Value = thisexercise
                cmd.Parameters("set_number").Value = exSet1
                cmd.Parameters("weight").Value = exWeight1
                cmd.Parameters("reps").Value = exReps1
                ' The connection is opened once, just before the first insert, and the second and
                ' third commands reuse it while it stays open.
                conn.Open()
                ' Each insert runs on its own, with no transaction around the three. If a later
                ' insert fails, the rows already written stay in the table.
                cmd.ExecuteNonQuery()
                ' The second row repeats the first command's text and parameter setup, with its
                ' own command object, and takes the second line's values.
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
                ' The third row uses its own command in the same way and takes the third line's
                ' values.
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
                ' On failure the user sees the database message. savecounter is reset so that the
                ' same entries can be saved again, and Exit Sub skips the dialog below. The
                ' Finally block still runs first.
                MsgBox("Your " & thisexercise & " sets could not be saved. " & ex.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                savecounter = 0
                Exit Sub
            Finally

                ' Closing only when the state is Open covers a failure that happens before
                ' conn.Open.
                If conn.State = ConnectionState.Open Then conn.Close()

            End Try

            ' This message is shown only when the inserts did not fail with an SqlCeException,
            ' because the Catch block reports the error and leaves the sub.
            Dim msg As MsgBoxResult = MsgBox("Your " + thisexercise + " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")
            ' Yes keeps the sheet on screen, empty and with focus on TextBox1, ready for the next
            ' three sets.
            If msg = MsgBoxResult.Yes Then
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
                ' If the box was checked, this change fires CheckBox1_CheckStateChanged. Since
                ' checkboxcounter is then 1, that handler clears the boxes and sets
                ' checkboxcounter back to 0, which keeps the flag in step with an unchecked box.
                ' If the box was already unchecked, no event fires.
                CheckBox1.CheckState = CheckState.Unchecked
                TextBox1.Focus()
            End If
            ' No clears the sheet the same way and then hides the form instead of closing it, so
            ' its fields keep their values for the next time it is shown.
            If msg = MsgBoxResult.No Then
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
                Me.Hide()

            End If
            ' Reached after either answer, which lets the next save press run again.
            savecounter = 0
        End If ' end savecounter intial test
    End Sub
    ''' <summary>
    ''' Alternates between recall and clear on each check-state change: the first change fills the
    ''' boxes from the database, and the next change empties them.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        If checkboxcounter = 0 Then
            ' The counter is raised only after autofill returns, so an exception thrown in
            ' autofill leaves it at 0 and the next change tries the recall again.
            autofill()
            checkboxcounter += 1
        Else

            ' The clear branch empties all nine boxes and returns focus to TextBox1. Setting the
            ' counter back to 0 arms the recall for the next change.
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
    ''' Fills the nine boxes with the set, weight and reps of the first three rows of the newest date
    ''' saved for this exercise. SET1..REPS3 are fields, so they are reset to 0 first.
    ''' </summary>
    Public Sub autofill()
        Dim SqlCmd As SqlCeCommand
        Dim SqlConnect As SqlCeConnection

        ' cntr is the number of the row about to be read. It starts at 1, so after the loop it
        ' equals one plus the number of rows used.
        Dim cntr As Integer = 1
        ' lastDate holds the date of the first row read, which is the newest date because of the
        ' sort order.
        Dim lastDate As Date
        thisexercise = "Leg Press"
        SET1 = 0 : WEIGHT1 = 0 : REPS1 = 0
        SET2 = 0 : WEIGHT2 = 0 : REPS2 = 0
        SET3 = 0 : WEIGHT3 = 0 : REPS3 = 0
        ' The boxes are emptied before the query, so a recall that finds no rows leaves them
        ' blank.
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""
        Dim SqlReader As SqlCeDataReader

        ' The connection is opened here and closed after the loop. An exception from the query or
        ' the reader passes out of this method with the connection still open.
        SqlConnect = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        SqlConnect.Open()

        Dim strtext As String
        ' Rows saved from blank lines (all 0) are read too, so each save is three rows.
        strtext = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "

        strtext += "(exercise = ?"

        ' Sorting by date first collects the rows of the newest day at the top. Within that day,
        ' exercise_id breaks the ties, from the highest value down.
        strtext += ")  ORDER BY date DESC,exercise_id DESC"

        SqlCmd = New SqlCeCommand(strtext, SqlConnect)
        ' The parameter type is NVarChar, while the save uses NChar with the same length of 35.
        ' The comparison has to match the stored value for rows to come back.
        SqlCmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NVarChar, 35))
        SqlCmd.Parameters("exercise").Value = thisexercise
        SqlReader = SqlCmd.ExecuteReader()
        ' Only the first three rows fill SET3..SET1. Rows come newest date first, then newest row
        ' first. Reading stops at the first row of an older date, so its slots stay 0.
        Do While SqlReader.Read
            ' The first row fixes the date that the following rows must share.
            If cntr = 1 Then lastDate = SqlReader("date")
            ' Stopping at the first older date keeps rows from another day out of the boxes.
            ' Example: three rows dated today and then one dated earlier; the fourth row exits the
            ' loop.
            If SqlReader("date") <> lastDate Then Exit Do
            ' The slots are filled in reverse of the read order. Example: rows read as (3,100,10),
            ' (2,90,12), (1,80,15) put 3, 100, 10 in SET3, WEIGHT3 and REPS3, and 1, 80, 15 in
            ' SET1, WEIGHT1 and REPS1. A fourth row or later with the same date matches no branch
            ' and is read without being used.
            If cntr = 3 Then
                SET1 = SqlReader("set_number")
                WEIGHT1 = SqlReader("weight")
                REPS1 = SqlReader("reps")
            ElseIf cntr = 2 Then
                SET2 = SqlReader("set_number")
                WEIGHT2 = SqlReader("weight")
                REPS2 = SqlReader("reps")
            ElseIf cntr = 1 Then
                SET3 = SqlReader("set_number")
                WEIGHT3 = SqlReader("weight")
                REPS3 = SqlReader("reps")
            End If
            ' The counter goes up even for rows that fill no slot, so the test after the loop only
            ' has to tell zero rows from some rows.
            cntr = cntr + 1
        Loop
        ' Reader and connection are closed before the boxes are filled, since the fields already
        ' hold everything that is needed.
        SqlReader.Close()
        SqlConnect.Close()

        ' The counter is still 1 when the query returned no rows.
        If cntr = 1 Then
            MsgBox("Sorry, There are no entries to display for this exercise.", , "Workout Wizard")
        End If

        ' The integer is shown as text and then compared with 0 as a number. A value of 0, which
        ' is either the reset value or a zero saved from a blank line, is shown blank. This
        ' matches how blank lines are written as 0 by the save handler.
        TextBox1.Text = SET1
        If TextBox1.Text = 0.0# Then
            TextBox1.Text = ""
        End If

        TextBox2.Text = WEIGHT1
        If TextBox2.Text = 0.0# Then
            TextBox2.Text = ""
        End If

        TextBox3.Text = REPS1
        If TextBox3.Text = 0.0# Then
            TextBox3.Text = ""
        End If
        ' The second line, from SET2, WEIGHT2 and REPS2, is shown in TextBox4b to TextBox6, with
        ' zeros shown blank in the same way.
        TextBox4b.Text = SET2
        If TextBox4b.Text = 0.0# Then
            TextBox4b.Text = ""
        End If

        TextBox5.Text = WEIGHT2
        If TextBox5.Text = 0.0# Then
            TextBox5.Text = ""
        End If

        TextBox6.Text = REPS2
        If TextBox6.Text = 0.0# Then
            TextBox6.Text = ""
        End If

        ' The third line, from SET3, WEIGHT3 and REPS3, comes from the first row read, which is
        ' the row with the highest exercise_id on the newest date. It is shown in TextBox7b to
        ' TextBox9.
        TextBox7b.Text = SET3
        If TextBox7b.Text = 0.0# Then
            TextBox7b.Text = ""
        End If

        TextBox8.Text = WEIGHT3
        If TextBox8.Text = 0.0# Then
            TextBox8.Text = ""
        End If

        TextBox9.Text = REPS3
        If TextBox9.Text = 0.0# Then
            TextBox9.Text = ""
        End If


    End Sub
End Class
