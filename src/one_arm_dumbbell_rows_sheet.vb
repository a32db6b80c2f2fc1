' Records three lines of set number, weight and reps for one exercise on a form driven by tapped
' images, and stores them in a local SQL Server Compact database. Digit images append to whichever
' of the nine boxes has focus. A next image moves focus through the boxes, and a clear image
' empties one box on the first tap and every box on a second tap in a row. The save image writes
' the boxes as three rows of workout_ppc dated today, then either clears the form for more sets or
' clears and hides it. Checking the checkbox reads that exercise's most recent save back into the
' boxes, and unchecking empties them, with integer fields and counters carrying state between
' these event handlers.
Imports System.Data.SqlServerCe


Public Class One_Arm_Dumbbell_Rows_Sheet

    ''' <summary>
    ''' Integer copies of the nine boxes, kept in step by the keypad, clear and save handlers. The
    ''' save handler maps boxes 1, 2 and 3 to the first line (set, weight, reps), 4b, 5 and 6 to the
    ''' second, and 7b, 8 and 9 to the third.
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
    ''' Holds 1 after the clear image has emptied the focused box with nothing else happening since.
    ''' Any digit tap, and any box gaining focus, sets it back to 0, so only two clear taps in a row
    ''' empty every box.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' Set to 1 while the save handler runs and back to 0 when it ends or fails, so the body of
    ''' that handler is skipped for a tap that arrives while it is still set.
    ''' </summary>
    Dim savecounter As Integer = 0
    ''' <summary>
    ''' Set to one fixed string by the save handler; every row written carries it.
    ''' </summary>
    Dim user_name As String
    Dim workout_date As DateTime
    ''' <summary>
    ''' Exercise name written to each saved row and used as the only filter in autofill. Both
    ''' handlers assign the same text, and it must match the stored exercise column for autofill to
    ''' find earlier rows.
    ''' </summary>
    Dim thisexercise As String
    ''' <summary>
    ''' Values bound to the three inserts, copied from the textbox fields after the save handler has
    ''' parsed the boxes.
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
    ''' Steers the checkbox handler: 0 means the next state change runs autofill, 1 means it clears
    ''' the boxes. The handler flips it on every change, so it only stays in step while changes
    ''' alternate between checked and unchecked.
    ''' </summary>
    Dim checkboxcounter As Integer = 0
    ''' <summary>
    ''' The lines of the last save read back by autofill. autofill resets them to 0 before
    ''' reading.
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
    ''' Entry point that runs this form as the application's main form; Application.Run returns when
    ''' the form is closed.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New One_Arm_Dumbbell_Rows_Sheet)
    End Sub
    ''' <summary>
    ''' Opens a fresh WorkoutWizard held in formTracker.frmWorkoutWizard. An instance already in
    ''' that slot is closed before it is replaced, so the slot never points at two windows in turn
    ''' without the first being closed.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        End If
        ' Show is modeless, so this form stays open behind the wizard.
        formTracker.frmWorkoutWizard.Show()

    End Sub

    ''' <summary>
    ''' Starts with the first box focused, because every keypad, clear and next handler acts only on
    ''' the focused box and does nothing when none of the nine has focus.
    ''' </summary>
    Private Sub One_Arm_Dumbbell_Rows_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Keypad digit 1: appends the digit to whichever of the nine boxes has focus and refreshes
    ''' that box's integer field. Only one control holds focus at a time, so at most one block below
    ''' runs. Resetting clrcounter means a later clear tap empties only the focused box again.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        clrcounter = 0
        If Me.TextBox1.Focused = True Then
            Me.TextBox1.Text = Me.TextBox1.Text & "1"
            ' The text is compared with 10000 as a number. Once appending would pass 10000 the box
            ' restarts at the new digit: "1000" then 1 gives "10001", above 10000, so the box
            ' becomes "1". The CInt below therefore never sees a value over 10000.
            If Me.TextBox1.Text > 10000 Then
                Me.TextBox1.Text = "1"
            End If
            ' The field is refreshed from the final text, so after a reset it holds the single
            ' digit, not the rejected five-digit value.
            textbox1Value = CInt(Me.TextBox1.Text)
        End If
        If Me.TextBox2.Focused = True Then
            Me.TextBox2.Text = Me.TextBox2.Text & "1"
            ' Same rule for the second box: "999" then 1 gives "9991", which is not above 10000
            ' and is kept.
            If Me.TextBox2.Text > 10000 Then
                Me.TextBox2.Text = "1"
            End If
            textbox2Value = CInt(Me.TextBox2.Text)
        End If
        If Me.TextBox3.Focused = True Then
            Me.TextBox3.Text = Me.TextBox3.Text & "1"
            If Me.TextBox3.Text > 10000 Then
                Me.TextBox3.Text = "1"
            End If
            textbox3Value = CInt(Me.TextBox3.Text)
        End If
        If Me.TextBox4b.Focused = True Then
            Me.TextBox4b.Text = Me.TextBox4b.Text & "1"
            If Me.TextBox4b.Text > 10000 Then
                Me.TextBox4b.Text = "1"
            End If
            textbox4bValue = CInt(Me.TextBox4b.Text)
        End If
        If Me.TextBox5.Focused = True Then
            Me.TextBox5.Text = Me.TextBox5.Text & "1"
            If Me.TextBox5.Text > 10000 Then
                Me.TextBox5.Text = "1"
            End If
            textbox5Value = CInt(Me.TextBox5.Text)
        End If
        If Me.TextBox6.Focused = True Then
            Me.TextBox6.Text = Me.TextBox6.Text & "1"
            If Me.TextBox6.Text > 10000 Then
                Me.TextBox6.Text = "1"
            End If
            textbox6Value = CInt(Me.TextBox6.Text)
        End If
        If Me.TextBox7b.Focused = True Then
            Me.TextBox7b.Text = Me.TextBox7b.Text & "1"
            If Me.TextBox7b.Text > 10000 Then
                Me.TextBox7b.Text = "1"
            End If
            textbox7bValue = CInt(Me.TextBox7b.Text)
        End If
        If Me.TextBox8.Focused = True Then
            Me.TextBox8.Text = Me.TextBox8.Text & "1"
            If Me.TextBox8.Text > 10000 Then
                Me.TextBox8.Text = "1"
            End If
            textbox8Value = CInt(Me.TextBox8.Text)
        End If
        If Me.TextBox9.Focused = True Then
            Me.TextBox9.Text = Me.TextBox9.Text & "1"
            If Me.TextBox9.Text > 10000 Then
                Me.TextBox9.Text = "1"
            End If
            textbox9Value = CInt(Me.TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Keypad digit 2, with the same append, cap and refresh steps as digit 1 for each box.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0
        If Me.TextBox1.Focused = True Then
            Me.TextBox1.Text = Me.TextBox1.Text & "2"
            ' "5000" then 2 gives "50002", over the cap, so the box restarts as "2"; "500" then 2
            ' gives "5002", which is kept.
            If Me.TextBox1.Text > 10000 Then
                Me.TextBox1.Text = "2"
            End If
            textbox1Value = CInt(Me.TextBox1.Text)
        End If
        If Me.TextBox2.Focused = True Then
            Me.TextBox2.Text = Me.TextBox2.Text & "2"
            If Me.TextBox2.Text > 10000 Then
                Me.TextBox2.Text = "2"
            End If
            textbox2Value = CInt(Me.TextBox2.Text)
        End If
        If Me.TextBox3.Focused = True Then
            Me.TextBox3.Text = Me.TextBox3.Text & "2"
            If Me.TextBox3.Text > 10000 Then
                Me.TextBox3.Text = "2"
            End If
            textbox3Value = CInt(Me.TextBox3.Text)
        End If
        If Me.TextBox4b.Focused = True Then
            Me.TextBox4b.Text = Me.TextBox4b.Text & "2"
            If Me.TextBox4b.Text > 10000 Then
                Me.TextBox4b.Text = "2"
            End If
            textbox4bValue = CInt(Me.TextBox4b.Text)
        End If
        If Me.TextBox5.Focused = True Then
            Me.TextBox5.Text = Me.TextBox5.Text & "2"
            If Me.TextBox5.Text > 10000 Then
                Me.TextBox5.Text = "2"
            End If
            textbox5Value = CInt(Me.TextBox5.Text)
        End If
        If Me.TextBox6.Focused = True Then
            Me.TextBox6.Text = Me.TextBox6.Text & "2"
            If Me.TextBox6.Text > 10000 Then
                Me.TextBox6.Text = "2"
            End If
            textbox6Value = CInt(Me.TextBox6.Text)
        End If
        If Me.TextBox7b.Focused = True Then
            Me.TextBox7b.Text = Me.TextBox7b.Text & "2"
            If Me.TextBox7b.Text > 10000 Then
                Me.TextBox7b.Text = "2"
            End If
            textbox7bValue = CInt(Me.TextBox7b.Text)
        End If
        If Me.TextBox8.Focused = True Then
            Me.TextBox8.Text = Me.TextBox8.Text & "2"
            If Me.TextBox8.Text > 10000 Then
                Me.TextBox8.Text = "2"
            End If
            textbox8Value = CInt(Me.TextBox8.Text)
        End If
        If Me.TextBox9.Focused = True Then
            Me.TextBox9.Text = Me.TextBox9.Text & "2"
            If Me.TextBox9.Text > 10000 Then
                Me.TextBox9.Text = "2"
            End If
            textbox9Value = CInt(Me.TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Keypad digit 3, with the same append, cap and refresh steps as digit 1.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0
        If Me.TextBox1.Focused = True Then
            Me.TextBox1.Text = Me.TextBox1.Text & "3"
            ' "2000" then 3 gives "20003", so the box restarts as "3".
            If Me.TextBox1.Text > 10000 Then
                Me.TextBox1.Text = "3"
            End If
            textbox1Value = CInt(Me.TextBox1.Text)
        End If
        If Me.TextBox2.Focused = True Then
            Me.TextBox2.Text = Me.TextBox2.Text & "3"
            If Me.TextBox2.Text > 10000 Then
                Me.TextBox2.Text = "3"
            End If
            textbox2Value = CInt(Me.TextBox2.Text)
        End If
        If Me.TextBox3.Focused = True Then
            Me.TextBox3.Text = Me.TextBox3.Text & "3"
            If Me.TextBox3.Text > 10000 Then
                Me.TextBox3.Text = "3"
            End If
            textbox3Value = CInt(Me.TextBox3.Text)
        End If
        If Me.TextBox4b.Focused = True Then
            Me.TextBox4b.Text = Me.TextBox4b.Text & "3"
            If Me.TextBox4b.Text > 10000 Then
                Me.TextBox4b.Text = "3"
            End If
            textbox4bValue = CInt(Me.TextBox4b.Text)
        End If
        If Me.TextBox5.Focused = True Then
            Me.TextBox5.Text = Me.TextBox5.Text & "3"
            If Me.TextBox5.Text > 10000 Then
                Me.TextBox5.Text = "3"
            End If
            textbox5Value = CInt(Me.TextBox5.Text)
        End If
        If Me.TextBox6.Focused = True Then
            Me.TextBox6.Text = Me.TextBox6.Text & "3"
            If Me.TextBox6.Text > 10000 Then
                Me.TextBox6.Text = "3"
            End If
            textbox6Value = CInt(Me.TextBox6.Text)
        End If
        If Me.TextBox7b.Focused = True Then
            Me.TextBox7b.Text = Me.TextBox7b.Text & "3"
            If Me.TextBox7b.Text > 10000 Then
                Me.TextBox7b.Text = "3"
            End If
            textbox7bValue = CInt(Me.TextBox7b.Text)
        End If
        If Me.TextBox8.Focused = True Then
            Me.TextBox8.Text = Me.TextBox8.Text & "3"
            If Me.TextBox8.Text > 10000 Then
                Me.TextBox8.Text = "3"
            End If
            textbox8Value = CInt(Me.TextBox8.Text)
        End If
        If Me.TextBox9.Focused = True Then
            Me.TextBox9.Text = Me.TextBox9.Text & "3"
            If Me.TextBox9.Text > 10000 Then
                Me.TextBox9.Text = "3"
            End If
            textbox9Value = CInt(Me.TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Keypad digit 4, with the same append, cap and refresh steps as digit 1.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0
        If Me.TextBox1.Focused = True Then
            Me.TextBox1.Text = Me.TextBox1.Text & "4"
            ' An empty box plus 4 gives "4", well under the cap, so a first tap always starts a
            ' new number.
            If Me.TextBox1.Text > 10000 Then
                Me.TextBox1.Text = "4"
            End If
            textbox1Value = CInt(Me.TextBox1.Text)
        End If
        If Me.TextBox2.Focused = True Then
            Me.TextBox2.Text = Me.TextBox2.Text & "4"
            If Me.TextBox2.Text > 10000 Then
                Me.TextBox2.Text = "4"
            End If
            textbox2Value = CInt(Me.TextBox2.Text)
        End If
        If Me.TextBox3.Focused = True Then
            Me.TextBox3.Text = Me.TextBox3.Text & "4"
            If Me.TextBox3.Text > 10000 Then
                Me.TextBox3.Text = "4"
            End If
            textbox3Value = CInt(Me.TextBox3.Text)
        End If
        If Me.TextBox4b.Focused = True Then
            Me.TextBox4b.Text = Me.TextBox4b.Text & "4"
            If Me.TextBox4b.Text > 10000 Then
                Me.TextBox4b.Text = "4"
            End If
            textbox4bValue = CInt(Me.TextBox4b.Text)
        End If
        If Me.TextBox5.Focused = True Then
            Me.TextBox5.Text = Me.TextBox5.Text & "4"
            If Me.TextBox5.Text > 10000 Then
                Me.TextBox5.Text = "4"
            End If
            textbox5Value = CInt(Me.TextBox5.Text)
        End If
        If Me.TextBox6.Focused = True Then
            Me.TextBox6.Text = Me.TextBox6.Text & "4"
            If Me.TextBox6.Text > 10000 Then
                Me.TextBox6.Text = "4"
            End If
            textbox6Value = CInt(Me.TextBox6.Text)
        End If
        If Me.TextBox7b.Focused = True Then
            Me.TextBox7b.Text = Me.TextBox7b.Text & "4"
            If Me.TextBox7b.Text > 10000 Then
                Me.TextBox7b.Text = "4"
            End If
            textbox7bValue = CInt(Me.TextBox7b.Text)
        End If
        If Me.TextBox8.Focused = True Then
            Me.TextBox8.Text = Me.TextBox8.Text & "4"
            If Me.TextBox8.Text > 10000 Then
                Me.TextBox8.Text = "4"
            End If
            textbox8Value = CInt(Me.TextBox8.Text)
        End If
        If Me.TextBox9.Focused = True Then
            Me.TextBox9.Text = Me.TextBox9.Text & "4"
            If Me.TextBox9.Text > 10000 Then
                Me.TextBox9.Text = "4"
            End If
            textbox9Value = CInt(Me.TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Keypad digit 5, with the same append, cap and refresh steps as digit 1.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0
        If Me.TextBox1.Focused = True Then
            Me.TextBox1.Text = Me.TextBox1.Text & "5"
            ' "2000" then 5 gives "20005", over the cap, so the box restarts as "5"; "200" then 5
            ' gives "2005", which is kept.
            If Me.TextBox1.Text > 10000 Then
                Me.TextBox1.Text = "5"
            End If
            textbox1Value = CInt(Me.TextBox1.Text)
        End If
        If Me.TextBox2.Focused = True Then
            Me.TextBox2.Text = Me.TextBox2.Text & "5"
            If Me.TextBox2.Text > 10000 Then
                Me.TextBox2.Text = "5"
            End If
            textbox2Value = CInt(Me.TextBox2.Text)
        End If
        If Me.TextBox3.Focused = True Then
            Me.TextBox3.Text = Me.TextBox3.Text & "5"
            If Me.TextBox3.Text > 10000 Then
                Me.TextBox3.Text = "5"
            End If
            textbox3Value = CInt(Me.TextBox3.Text)
        End If
        If Me.TextBox4b.Focused = True Then
            Me.TextBox4b.Text = Me.TextBox4b.Text & "5"
            If Me.TextBox4b.Text > 10000 Then
                Me.TextBox4b.Text = "5"
            End If
            textbox4bValue = CInt(Me.TextBox4b.Text)
        End If
        If Me.TextBox5.Focused = True Then
            Me.TextBox5.Text = Me.TextBox5.Text & "5"
            If Me.TextBox5.Text > 10000 Then
                Me.TextBox5.Text = "5"
            End If
            textbox5Value = CInt(Me.TextBox5.Text)
        End If
        If Me.TextBox6.Focused = True Then
            Me.TextBox6.Text = Me.TextBox6.Text & "5"
            If Me.TextBox6.Text > 10000 Then
                Me.TextBox6.Text = "5"
            End If
            textbox6Value = CInt(Me.TextBox6.Text)
        End If
        If Me.TextBox7b.Focused = True Then
            Me.TextBox7b.Text = Me.TextBox7b.Text & "5"
            If Me.TextBox7b.Text > 10000 Then
                Me.TextBox7b.Text = "5"
            End If
            textbox7bValue = CInt(Me.TextBox7b.Text)
        End If
        If Me.TextBox8.Focused = True Then
            Me.TextBox8.Text = Me.TextBox8.Text & "5"
            If Me.TextBox8.Text > 10000 Then
                Me.TextBox8.Text = "5"
            End If
            textbox8Value = CInt(Me.TextBox8.Text)
        End If
        If Me.TextBox9.Focused = True Then
            Me.TextBox9.Text = Me.TextBox9.Text & "5"
            If Me.TextBox9.Text > 10000 Then
                Me.TextBox9.Text = "5"
            End If
            textbox9Value = CInt(Me.TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Keypad digit 6, with the same append, cap and refresh steps as digit 1.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0
        If Me.TextBox1.Focused = True Then
            Me.TextBox1.Text = Me.TextBox1.Text & "6"
            ' "1234" then 6 gives "12346", above 10000, so the box becomes "6" and the field holds
            ' 6.
            If Me.TextBox1.Text > 10000 Then
                Me.TextBox1.Text = "6"
            End If
            textbox1Value = CInt(Me.TextBox1.Text)
        End If
        If Me.TextBox2.Focused = True Then
            Me.TextBox2.Text = Me.TextBox2.Text & "6"
            If Me.TextBox2.Text > 10000 Then
                Me.TextBox2.Text = "6"
            End If
            textbox2Value = CInt(Me.TextBox2.Text)
        End If
        If Me.TextBox3.Focused = True Then
            Me.TextBox3.Text = Me.TextBox3.Text & "6"
            If Me.TextBox3.Text > 10000 Then
                Me.TextBox3.Text = "6"
            End If
            textbox3Value = CInt(Me.TextBox3.Text)
        End If
        If Me.TextBox4b.Focused = True Then
            Me.TextBox4b.Text = Me.TextBox4b.Text & "6"
            If Me.TextBox4b.Text > 10000 Then
                Me.TextBox4b.Text = "6"
            End If
            textbox4bValue = CInt(Me.TextBox4b.Text)
        End If
        If Me.TextBox5.Focused = True Then
            Me.TextBox5.Text = Me.TextBox5.Text & "6"
            If Me.TextBox5.Text > 10000 Then
                Me.TextBox5.Text = "6"
            End If
            textbox5Value = CInt(Me.TextBox5.Text)
        End If
        If Me.TextBox6.Focused = True Then
            Me.TextBox6.Text = Me.TextBox6.Text & "6"
            If Me.TextBox6.Text > 10000 Then
                Me.TextBox6.Text = "6"
            End If
            textbox6Value = CInt(Me.TextBox6.Text)
        End If
        If Me.TextBox7b.Focused = True Then
            Me.TextBox7b.Text = Me.TextBox7b.Text & "6"
            If Me.TextBox7b.Text > 10000 Then
                Me.TextBox7b.Text = "6"
            End If
            textbox7bValue = CInt(Me.TextBox7b.Text)
        End If
        If Me.TextBox8.Focused = True Then
            Me.TextBox8.Text = Me.TextBox8.Text & "6"
            If Me.TextBox8.Text > 10000 Then
                Me.TextBox8.Text = "6"
            End If
            textbox8Value = CInt(Me.TextBox8.Text)
        End If
        If Me.TextBox9.Focused = True Then
            Me.TextBox9.Text = Me.TextBox9.Text & "6"
            If Me.TextBox9.Text > 10000 Then
                Me.TextBox9.Text = "6"
            End If
            textbox9Value = CInt(Me.TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Keypad digit 7, with the same append, cap and refresh steps as digit 1.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0
        If Me.TextBox1.Focused = True Then
            Me.TextBox1.Text = Me.TextBox1.Text & "7"
            ' Any five-digit result other than "10000" is above the cap, so "9999" then 7 gives
            ' "99997" and the box becomes "7".
            If Me.TextBox1.Text > 10000 Then
                Me.TextBox1.Text = "7"
            End If
            textbox1Value = CInt(Me.TextBox1.Text)
        End If
        If Me.TextBox2.Focused = True Then
            Me.TextBox2.Text = Me.TextBox2.Text & "7"
            If Me.TextBox2.Text > 10000 Then
                Me.TextBox2.Text = "7"
            End If
            textbox2Value = CInt(Me.TextBox2.Text)
        End If
        If Me.TextBox3.Focused = True Then
            Me.TextBox3.Text = Me.TextBox3.Text & "7"
            If Me.TextBox3.Text > 10000 Then
                Me.TextBox3.Text = "7"
            End If
            textbox3Value = CInt(Me.TextBox3.Text)
        End If
        If Me.TextBox4b.Focused = True Then
            Me.TextBox4b.Text = Me.TextBox4b.Text & "7"
            If Me.TextBox4b.Text > 10000 Then
                Me.TextBox4b.Text = "7"
            End If
            textbox4bValue = CInt(Me.TextBox4b.Text)
        End If
        If Me.TextBox5.Focused = True Then
            Me.TextBox5.Text = Me.TextBox5.Text & "7"
            If Me.TextBox5.Text > 10000 Then
                Me.TextBox5.Text = "7"
            End If
            textbox5Value = CInt(Me.TextBox5.Text)
        End If
        If Me.TextBox6.Focused = True Then
            Me.TextBox6.Text = Me.TextBox6.Text & "7"
            If Me.TextBox6.Text > 10000 Then
                Me.TextBox6.Text = "7"
            End If
            textbox6Value = CInt(Me.TextBox6.Text)
        End If
        If Me.TextBox7b.Focused = True Then
            Me.TextBox7b.Text = Me.TextBox7b.Text & "7"
            If Me.TextBox7b.Text > 10000 Then
                Me.TextBox7b.Text = "7"
            End If
            textbox7bValue = CInt(Me.TextBox7b.Text)
        End If
        If Me.TextBox8.Focused = True Then
            Me.TextBox8.Text = Me.TextBox8.Text & "7"
            If Me.TextBox8.Text > 10000 Then
                Me.TextBox8.Text = "7"
            End If
            textbox8Value = CInt(Me.TextBox8.Text)
        End If
        If Me.TextBox9.Focused = True Then
            Me.TextBox9.Text = Me.TextBox9.Text & "7"
            If Me.TextBox9.Text > 10000 Then
                Me.TextBox9.Text = "7"
            End If
            textbox9Value = CInt(Me.TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Keypad digit 8, with the same append, cap and refresh steps as digit 1.
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0
        If Me.TextBox1.Focused = True Then
            Me.TextBox1.Text = Me.TextBox1.Text & "8"
            ' "1" then 8 gives "18", below the cap, and the CInt below stores 18 in the field.
            If Me.TextBox1.Text > 10000 Then
                Me.TextBox1.Text = "8"
            End If
            textbox1Value = CInt(Me.TextBox1.Text)
        End If
        If Me.TextBox2.Focused = True Then
            Me.TextBox2.Text = Me.TextBox2.Text & "8"
            If Me.TextBox2.Text > 10000 Then
                Me.TextBox2.Text = "8"
            End If
            textbox2Value = CInt(Me.TextBox2.Text)
        End If
        If Me.TextBox3.Focused = True Then
            Me.TextBox3.Text = Me.TextBox3.Text & "8"
            If Me.TextBox3.Text > 10000 Then
                Me.TextBox3.Text = "8"
            End If
            textbox3Value = CInt(Me.TextBox3.Text)
        End If
        If Me.TextBox4b.Focused = True Then
            Me.TextBox4b.Text = Me.TextBox4b.Text & "8"
            If Me.TextBox4b.Text > 10000 Then
                Me.TextBox4b.Text = "8"
            End If
            textbox4bValue = CInt(Me.TextBox4b.Text)
        End If
        If Me.TextBox5.Focused = True Then
            Me.TextBox5.Text = Me.TextBox5.Text & "8"
            If Me.TextBox5.Text > 10000 Then
                Me.TextBox5.Text = "8"
            End If
            textbox5Value = CInt(Me.TextBox5.Text)
        End If
        If Me.TextBox6.Focused = True Then
            Me.TextBox6.Text = Me.TextBox6.Text & "8"
            If Me.TextBox6.Text > 10000 Then
                Me.TextBox6.Text = "8"
            End If
            textbox6Value = CInt(Me.TextBox6.Text)
        End If
        If Me.TextBox7b.Focused = True Then
            Me.TextBox7b.Text = Me.TextBox7b.Text & "8"
            If Me.TextBox7b.Text > 10000 Then
                Me.TextBox7b.Text = "8"
            End If
            textbox7bValue = CInt(Me.TextBox7b.Text)
        End If
        If Me.TextBox8.Focused = True Then
            Me.TextBox8.Text = Me.TextBox8.Text & "8"
            If Me.TextBox8.Text > 10000 Then
                Me.TextBox8.Text = "8"
            End If
            textbox8Value = CInt(Me.TextBox8.Text)
        End If
        If Me.TextBox9.Focused = True Then
            Me.TextBox9.Text = Me.TextBox9.Text & "8"
            If Me.TextBox9.Text > 10000 Then
                Me.TextBox9.Text = "8"
            End If
            textbox9Value = CInt(Me.TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Keypad digit 9, with the same append, cap and refresh steps as digit 1.
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0
        If Me.TextBox1.Focused = True Then
            Me.TextBox1.Text = Me.TextBox1.Text & "9"
            ' "999" then 9 gives "9999", which is kept; one more 9 gives "99999", so the box
            ' resets to "9".
            If Me.TextBox1.Text > 10000 Then
                Me.TextBox1.Text = "9"
            End If
            textbox1Value = CInt(Me.TextBox1.Text)
        End If
        If Me.TextBox2.Focused = True Then
            Me.TextBox2.Text = Me.TextBox2.Text & "9"
            If Me.TextBox2.Text > 10000 Then
                Me.TextBox2.Text = "9"
            End If
            textbox2Value = CInt(Me.TextBox2.Text)
        End If
        If Me.TextBox3.Focused = True Then
            Me.TextBox3.Text = Me.TextBox3.Text & "9"
            If Me.TextBox3.Text > 10000 Then
                Me.TextBox3.Text = "9"
            End If
            textbox3Value = CInt(Me.TextBox3.Text)
        End If
        If Me.TextBox4b.Focused = True Then
            Me.TextBox4b.Text = Me.TextBox4b.Text & "9"
            If Me.TextBox4b.Text > 10000 Then
                Me.TextBox4b.Text = "9"
            End If
            textbox4bValue = CInt(Me.TextBox4b.Text)
        End If
        If Me.TextBox5.Focused = True Then
            Me.TextBox5.Text = Me.TextBox5.Text & "9"
            If Me.TextBox5.Text > 10000 Then
                Me.TextBox5.Text = "9"
            End If
            textbox5Value = CInt(Me.TextBox5.Text)
        End If
        If Me.TextBox6.Focused = True Then
            Me.TextBox6.Text = Me.TextBox6.Text & "9"
            If Me.TextBox6.Text > 10000 Then
                Me.TextBox6.Text = "9"
            End If
            textbox6Value = CInt(Me.TextBox6.Text)
        End If
        If Me.TextBox7b.Focused = True Then
            Me.TextBox7b.Text = Me.TextBox7b.Text & "9"
            If Me.TextBox7b.Text > 10000 Then
                Me.TextBox7b.Text = "9"
            End If
            textbox7bValue = CInt(Me.TextBox7b.Text)
        End If
        If Me.TextBox8.Focused = True Then
            Me.TextBox8.Text = Me.TextBox8.Text & "9"
            If Me.TextBox8.Text > 10000 Then
                Me.TextBox8.Text = "9"
            End If
            textbox8Value = CInt(Me.TextBox8.Text)
        End If
        If Me.TextBox9.Focused = True Then
            Me.TextBox9.Text = Me.TextBox9.Text & "9"
            If Me.TextBox9.Text > 10000 Then
                Me.TextBox9.Text = "9"
            End If
            textbox9Value = CInt(Me.TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Keypad digit 0. Leading zeros stay in the text: an empty box becomes "0", and a following 5
    ''' gives "05", which CInt reads as 5.
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If Me.TextBox1.Focused = True Then
            Me.TextBox1.Text = Me.TextBox1.Text & "0"
            ' 10000 is the largest value a box can keep: "1000" then 0 gives "10000", not above
            ' the cap; "10000" then 0 gives "100000", so the box resets to "0".
            If Me.TextBox1.Text > 10000 Then
                Me.TextBox1.Text = "0"
            End If
            textbox1Value = CInt(Me.TextBox1.Text)
        End If
        If Me.TextBox2.Focused = True Then
            Me.TextBox2.Text = Me.TextBox2.Text & "0"
            If Me.TextBox2.Text > 10000 Then
                Me.TextBox2.Text = "0"
            End If
            textbox2Value = CInt(Me.TextBox2.Text)
        End If
        If Me.TextBox3.Focused = True Then
            Me.TextBox3.Text = Me.TextBox3.Text & "0"
            If Me.TextBox3.Text > 10000 Then
                Me.TextBox3.Text = "0"
            End If
            textbox3Value = CInt(Me.TextBox3.Text)
        End If
        If Me.TextBox4b.Focused = True Then
            Me.TextBox4b.Text = Me.TextBox4b.Text & "0"
            If Me.TextBox4b.Text > 10000 Then
                Me.TextBox4b.Text = "0"
            End If
            textbox4bValue = CInt(Me.TextBox4b.Text)
        End If
        If Me.TextBox5.Focused = True Then
            Me.TextBox5.Text = Me.TextBox5.Text & "0"
            If Me.TextBox5.Text > 10000 Then
                Me.TextBox5.Text = "0"
            End If
            textbox5Value = CInt(Me.TextBox5.Text)
        End If
        If Me.TextBox6.Focused = True Then
            Me.TextBox6.Text = Me.TextBox6.Text & "0"
            If Me.TextBox6.Text > 10000 Then
                Me.TextBox6.Text = "0"
            End If
            textbox6Value = CInt(Me.TextBox6.Text)
        End If
        If Me.TextBox7b.Focused = True Then
            Me.TextBox7b.Text = Me.TextBox7b.Text & "0"
            If Me.TextBox7b.Text > 10000 Then
                Me.TextBox7b.Text = "0"
            End If
            textbox7bValue = CInt(Me.TextBox7b.Text)
        End If
        If Me.TextBox8.Focused = True Then
            Me.TextBox8.Text = Me.TextBox8.Text & "0"
            If Me.TextBox8.Text > 10000 Then
                Me.TextBox8.Text = "0"
            End If
            textbox8Value = CInt(Me.TextBox8.Text)
        End If
        If Me.TextBox9.Focused = True Then
            Me.TextBox9.Text = Me.TextBox9.Text & "0"
            If Me.TextBox9.Text > 10000 Then
                Me.TextBox9.Text = "0"
            End If
            textbox9Value = CInt(Me.TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Clear image. The first tap empties the focused box and sets clrcounter to 1. A second tap
    ''' with nothing in between empties all nine boxes, zeros their fields and returns focus to the
    ''' first box.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        ' Checked before the single-box blocks so the clear-all sees the value left by the
        ' previous tap. The Focus call below runs the first box's GotFocus handler, which sets
        ' clrcounter to 0; when focus has moved there, the first block below then runs for that
        ' box and sets it to 1 again.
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
            Me.TextBox1.Focus()
        End If
        ' Single-box clear: only the focused box and its field are emptied, and clrcounter is set
        ' so that the next clear tap empties everything.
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
    ''' Moving to another box resets clrcounter, so the next clear tap empties only the newly
    ''' focused box; each of the nine boxes has a handler doing the same.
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
    ''' Next image: moves focus one box forward in the order 1, 2, 3, 4b, 5, 6, 7b, 8, 9, wrapping
    ''' from 9 back to 1.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' Stops a chain of moves. After focus moves on, the new box reports Focused, so without
        ' this flag each later If would move focus again: one tap from box 1 would pass through
        ' every box and end back in box 1.
        Dim has_been_pressed As Integer = 0
        If Me.TextBox1.Focused = True And has_been_pressed = 0 Then
            Me.TextBox2.Focus()
            has_been_pressed = 1
        End If
        If Me.TextBox2.Focused = True And has_been_pressed = 0 Then
            Me.TextBox3.Focus()
            has_been_pressed = 1
        End If
        If Me.TextBox3.Focused = True And has_been_pressed = 0 Then
            Me.TextBox4b.Focus()
            has_been_pressed = 1
        End If
        If Me.TextBox4b.Focused = True And has_been_pressed = 0 Then
            Me.TextBox5.Focus()
            has_been_pressed = 1
        End If
        If Me.TextBox5.Focused = True And has_been_pressed = 0 Then
            Me.TextBox6.Focus()
            has_been_pressed = 1
        End If
        If Me.TextBox6.Focused = True And has_been_pressed = 0 Then
            Me.TextBox7b.Focus()
            has_been_pressed = 1
        End If
        If Me.TextBox7b.Focused = True And has_been_pressed = 0 Then
            Me.TextBox8.Focus()
            has_been_pressed = 1
        End If
        If Me.TextBox8.Focused = True And has_been_pressed = 0 Then
            Me.TextBox9.Focus()
            has_been_pressed = 1
        End If
        If Me.TextBox9.Focused = True And has_been_pressed = 0 Then
            Me.TextBox1.Focus()
            has_been_pressed = 1
        End If
    End Sub

    ''' <summary>
    ''' Save image: writes the nine boxes as three rows of workout_ppc dated today, then asks
    ''' whether more sets follow. Yes clears the form for another round, No clears it and hides the
    ''' form, and a database error leaves the boxes as they are.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        Dim result As MsgBoxResult
        ' Skips the whole body while an earlier save is still running; savecounter returns to 0 on
        ' failure and at the end.
        If savecounter = 0 Then
            savecounter = 1
            ' Empty boxes become "0" first, so the CInt calls below always get a number; a line
            ' left empty is therefore stored as a row of zeros, which autofill later shows as
            ' empty boxes.
            If Me.TextBox1.Text = "" Then
                Me.TextBox1.Text = 0
            End If
            If Me.TextBox2.Text = "" Then
                Me.TextBox2.Text = 0
            End If
            If Me.TextBox3.Text = "" Then
                Me.TextBox3.Text = 0
            End If
            If Me.TextBox4b.Text = "" Then
                Me.TextBox4b.Text = 0
            End If
            If Me.TextBox5.Text = "" Then
                Me.TextBox5.Text = 0
            End If
            If Me.TextBox6.Text = "" Then
                Me.TextBox6.Text = 0
            End If
            If Me.TextBox7b.Text = "" Then
                Me.TextBox7b.Text = 0
            End If
            If Me.TextBox8.Text = "" Then
                Me.TextBox8.Text = 0
            End If
            If Me.TextBox9.Text = "" Then
                Me.TextBox9.Text = 0
            End If
            ' Values are parsed from the text rather than taken from the fields, so values that
            ' autofill put in the boxes, which it never copies into the fields, are saved too.
            textbox1Value = CInt(Me.TextBox1.Text)
            textbox2Value = CInt(Me.TextBox2.Text)
            textbox3Value = CInt(Me.TextBox3.Text)
            textbox4bValue = CInt(Me.TextBox4b.Text)
            textbox5Value = CInt(Me.TextBox5.Text)
            textbox6Value = CInt(Me.TextBox6.Text)
            textbox7bValue = CInt(Me.TextBox7b.Text)
            textbox8Value = CInt(Me.TextBox8.Text)
            textbox9Value = CInt(Me.TextBox9.Text)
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
            ' Date.Today has no time part, so every set saved on one day carries the same date
            ' value; autofill takes that day's last save by exercise_id.
            workout_date = Date.Today
            Dim connection As SqlCeConnection
            Dim command1 As SqlCeCommand
            Dim command2 As SqlCeCommand
            Dim command3 As SqlCeCommand
            Dim savedDate As DateTime = workout_date
            ' Every row of this save is written with this one fixed user name.
            user_name = "xxx"

            thisexercise = "One-Arm Dumbbell Rows"
            connection = Nothing
            Try
                ' Open the database connection
                connection = New SqlCeConnection( _
                  "Data Source =\My Documents\pww_dbase.sdf")
                ' Create a SqlCeCommand object 
                command1 = connection.CreateCommand()
                command2 = connection.CreateCommand()
                command3 = connection.CreateCommand()
                ' Set the SQL string to insert a new row 
                command1.CommandText = _
                "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps)" _
                    & " Values (?,?,?,?,?,?)"
                ' Add and set parameters 
                command1.Parameters.Add(New SqlCeParameter("user_name", System.Data.SqlDbType.NChar, 30))
                ' With ? markers the parameters bind by position, so they must be added in the
                ' column order of the INSERT; the names only serve the value lookups below. The
                ' NChar sizes 30 and 35 set the lengths for the user name and exercise text.
                command1.Parameters.Add(New SqlCeParameter("date", System.Data.SqlDbType.DateTime))
                command1.Parameters.Add(New SqlCeParameter("exercise", System.Data.SqlDbType.NChar, 35))
                command1.Parameters.Add(New SqlCeParameter("set_number", System.Data.SqlDbType.Int))
                command1.Parameters.Add(New SqlCeParameter("weight", System.Data.SqlDbType.Int))
                command1.Parameters.Add(New SqlCeParameter("reps", System.Data.SqlDbType.Int))

                command1.Parameters("user_name").Value = user_name
                command1.Parameters("date").Value = workout_date
                command1.Parameters("exercise").Value = thisexercise
                command1.Parameters("set_number").Value = exSet1
                command1.Parameters("weight").Value = exWeight1
                command1.Parameters("reps").Value = exReps1
                ' The connection opens just before the first insert and stays open for the second
                ' and third, which run on the same connection.
                connection.Open()
                ' Each ExecuteNonQuery writes its row on its own with no transaction around the
                ' three, so if the second or third insert throws, the rows already written stay in
                ' the table.
                command1.ExecuteNonQuery()
                command2.CommandText = _
                "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps)" _
                 & " Values (?,?,?,?,?,?)"
                ' Add and set parameters 
                command2.Parameters.Add(New SqlCeParameter("user_name", System.Data.SqlDbType.NChar, 30))
                command2.Parameters.Add(New SqlCeParameter("date", System.Data.SqlDbType.DateTime))
                command2.Parameters.Add(New SqlCeParameter("exercise", System.Data.SqlDbType.NChar, 35))
                command2.Parameters.Add(New SqlCeParameter("set_number", System.Data.SqlDbType.Int))
                command2.Parameters.Add(New SqlCeParameter("weight", System.Data.SqlDbType.Int))
                command2.Parameters.Add(New SqlCeParameter("reps", System.Data.SqlDbType.Int))
                command2.Parameters("user_name").Value = user_name
                command2.Parameters("date").Value = workout_date
                command2.Parameters("exercise").Value = thisexercise
                command2.Parameters("set_number").Value = exSet2
                command2.Parameters("weight").Value = exWeight2
                command2.Parameters("reps").Value = exReps2
                command2.ExecuteNonQuery()
                command3.CommandText = _
                "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps)" _
                     & " Values (?,?,?,?,?,?)"
                ' Add and set parameters 
                command3.Parameters.Add(New SqlCeParameter("user_name", System.Data.SqlDbType.NChar, 30))
                command3.Parameters.Add(New SqlCeParameter("date", System.Data.SqlDbType.DateTime))
                command3.Parameters.Add(New SqlCeParameter("exercise", System.Data.SqlDbType.NChar, 35))
                command3.Parameters.Add(New SqlCeParameter("set_number", System.Data.SqlDbType.Int))
                command3.Parameters.Add(New SqlCeParameter("weight", System.Data.SqlDbType.Int))
                command3.Parameters.Add(New SqlCeParameter("reps", System.Data.SqlDbType.Int))
                command3.Parameters("user_name").Value = user_name
                command3.Parameters("date").Value = workout_date
                command3.Parameters("exercise").Value = thisexercise
                command3.Parameters("set_number").Value = exSet3
                command3.Parameters("weight").Value = exWeight3
                command3.Parameters("reps").Value = exReps3
                command3.ExecuteNonQuery()
            Catch ex As SqlCeException
                ' Only SqlCeException is handled here. The save guard is released so the user can
                ' tap save again, and the Finally block still closes the connection before Exit
                ' Sub returns.
                MsgBox("Your " & thisexercise & " sets could not be saved. " & ex.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                savecounter = 0
                Exit Sub
            Finally
                ' Closes the connection only when it reached the Open state.
                If connection.State = ConnectionState.Open Then
                    connection.Close()
                End If
            End Try

            ' Reached only after all three inserts succeeded.
            result = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")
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
                ' Unchecking fires CheckBox1_CheckStateChanged when the box was checked; with
                ' checkboxcounter at 1 that handler clears the boxes again and resets the counter
                ' to 0, so the next check runs autofill. When the box was already unchecked no
                ' event fires and the counter stays 0.
                Me.CheckBox1.CheckState = CheckState.Unchecked
                Me.TextBox1.Focus()
            End If

            If result = MsgBoxResult.No Then
                ' the user moves on: clear the form and go back to the calling form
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
                Me.CheckBox1.CheckState = CheckState.Unchecked
                ' Hide keeps this instance and its fields alive, and the boxes are already empty
                ' for the next time the form is shown.
                Me.Hide()
            End If
            savecounter = 0 'to avoid double firing when button tapped
        End If

    End Sub


    ''' <summary>
    ''' Alternates between filling and clearing on each state change, steered by checkboxcounter
    ''' rather than by the checkbox's own state. Example: check, counter 0, autofill runs, counter
    ''' becomes 1; uncheck, counter 1, boxes cleared, counter becomes 0.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged

        If checkboxcounter = 0 Then
            autofill()
            checkboxcounter = checkboxcounter + 1
        Else
            ' The clear path empties both boxes and fields; focusing the first box also resets
            ' clrcounter through that box's GotFocus handler.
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
            checkboxcounter = 0

        End If

    End Sub

    ''' <summary>
    ''' Shows the most recent save of this exercise in the boxes. Rows come newest first, so the
    ''' first three rows of the newest date fill lines three, two and one in that order. Only the
    ''' box text is set; the integer fields stay as they were, which the save handler tolerates
    ''' because it parses the text.
    ''' </summary>
    Sub autofill()
        ' Counts rows read, starting at 1; a value still at 1 after the loop means the query
        ' returned no row.
        Dim initial_row As Integer = 1
        Dim lastdate As Date
        Dim cmd As SqlCeCommand
        Dim cnn As SqlCeConnection
        'User has just checked the lastsession checkbox.
        'Need to autofill text boxes with last workout's values.

        thisexercise = "One-Arm Dumbbell Rows"
        Me.TextBox1.Text = ""
        Me.TextBox2.Text = ""
        Me.TextBox3.Text = ""
        Me.TextBox4b.Text = ""
        Me.TextBox5.Text = ""
        Me.TextBox6.Text = ""
        Me.TextBox7b.Text = ""
        Me.TextBox8.Text = ""
        Me.TextBox9.Text = ""
        ' Zeroed so that any line with no matching row, for example when fewer than three rows
        ' share the newest date, ends up as empty boxes.
        SET1 = 0 : WEIGHT1 = 0 : REPS1 = 0
        SET2 = 0 : WEIGHT2 = 0 : REPS2 = 0
        SET3 = 0 : WEIGHT3 = 0 : REPS3 = 0
        ' has to read last three rows from table and load into form.
        cnn = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        ' Opened before the Try; the Finally below closes the reader and then the connection once
        ' the read ends, whether it finishes or throws.
        cnn.Open()
        Dim rdr As SqlCeDataReader = Nothing
        Try

        ' The filter is on exercise alone.
        Dim sqlstring As String = "SELECT date,set_number,weight,reps"
        sqlstring = sqlstring & " FROM workout_ppc"
        sqlstring = sqlstring & " WHERE "
        sqlstring = sqlstring & "(exercise = ?"
        sqlstring = sqlstring & ") "
        ' Newest date first, then newest exercise_id first, so the last save comes first, its
        ' third line first. The all-zero rows saved for empty lines show as empty slots.
        sqlstring = sqlstring & " ORDER BY date DESC,exercise_id DESC"

        cmd = New SqlCeCommand(sqlstring, cnn)
        cmd.Parameters.Add(New SqlCeParameter("exercise", System.Data.SqlDbType.NChar, 35))
        cmd.Parameters("exercise").Value = thisexercise
        ' Example: one save today wrote lines one to three with exercise_id 101, 102 and 103. If
        ' exercise_id grows with each insert, the read order is 103, 102, 101, so row 1 fills
        ' SET3, WEIGHT3 and REPS3, row 2 fills line two and row 3 fills line one.
        rdr = cmd.ExecuteReader()
        While rdr.Read
            ' The first row fixes the date, and the loop stops at the first row with any other
            ' date, so only rows of the newest day are used.
            If initial_row = 1 Then
                lastdate = CDate(rdr("date"))
            ElseIf CDate(rdr("date")) <> lastdate Then
                Exit While
            End If
            ' Rows past the third with the same date, such as an earlier save on the same day, are
            ' still read but fill nothing, because initial_row no longer matches 1, 2 or 3.
            If initial_row = 3 Then
                SET1 = CInt(rdr("set_number"))
                WEIGHT1 = CInt(rdr("weight"))
                REPS1 = CInt(rdr("reps"))

            ElseIf initial_row = 2 Then
                SET2 = CInt(rdr("set_number"))
                WEIGHT2 = CInt(rdr("weight"))
                REPS2 = CInt(rdr("reps"))
            ElseIf initial_row = 1 Then
                SET3 = CInt(rdr("set_number"))
                WEIGHT3 = CInt(rdr("weight"))
                REPS3 = CInt(rdr("reps"))
            End If
            initial_row = initial_row + 1
        End While
        Finally
            ' The reader is closed before the connection it reads from.
            If Not rdr Is Nothing Then
                rdr.Close()
            End If
            cnn.Close()
        End Try

        ' The message appears only when no row was read. The boxes are still filled afterwards,
        ' and any 0 in them is shown as empty.
        If initial_row = 1 Then
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")

        End If

        ' Line one comes from the third row read, the oldest of the newest three; the Integer is
        ' turned into text on assignment and CDbl reads it back for the zero test.
        Me.TextBox1.Text = SET1
        If CDbl(Me.TextBox1.Text) = 0 Then
            Me.TextBox1.Text = ""
        End If
        Me.TextBox2.Text = WEIGHT1
        If CDbl(Me.TextBox2.Text) = 0 Then
            Me.TextBox2.Text = ""
        End If
        Me.TextBox3.Text = REPS1
        If CDbl(Me.TextBox3.Text) = 0 Then
            Me.TextBox3.Text = ""
        End If
        ' Line two comes from the second row read.
        Me.TextBox4b.Text = SET2
        If CDbl(Me.TextBox4b.Text) = 0 Then
            Me.TextBox4b.Text = ""
        End If
        Me.TextBox5.Text = WEIGHT2
        If CDbl(Me.TextBox5.Text) = 0 Then
            Me.TextBox5.Text = ""
        End If
        Me.TextBox6.Text = REPS2
        If CDbl(Me.TextBox6.Text) = 0 Then
            Me.TextBox6.Text = ""
        End If
        ' Line three comes from the first row read, the newest row in the query order.
        Me.TextBox7b.Text = SET3
        If CDbl(Me.TextBox7b.Text) = 0 Then
            Me.TextBox7b.Text = ""
        End If
        Me.TextBox8.Text = WEIGHT3
        If CDbl(Me.TextBox8.Text) = 0 Then
            Me.TextBox8.Text = ""
        End If
        Me.TextBox9.Text = REPS3
        If CDbl(Me.TextBox9.Text) = 0 Then
            Me.TextBox9.Text = ""
        End If
    End Sub
End Class
