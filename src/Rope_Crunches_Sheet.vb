' A data-entry sheet for Rope Crunches: nine text boxes hold the set number, weight and reps for
' three lines, and a keypad of picture boxes fills them. The digit, clear and next-field handlers
' all act on whichever box has focus and keep an Integer mirror of each box in step. The
' clrcounter flag links two clear presses in a row, and every GotFocus handler resets it. The save
' handler writes the nine boxes as three rows of the workout_ppc table in a SQL Server Compact
' database inside one transaction, then clears the sheet and either keeps it open or hides it.
' Ticking the check box calls autofill, which reads the newest day's saved rows back into the
' boxes, and the next check-state change clears them again.
Imports System.Data.SqlServerCe

Public Class Rope_Crunches_Sheet

    ''' <summary>
    ''' Entry point. Application.Run starts the message loop with a new sheet as its main form and
    ''' returns only when that form closes.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New Rope_Crunches_Sheet())
    End Sub 'Main

    ''' <summary>
    ''' Closes any WorkoutWizard held in formTracker.frmWorkoutWizard and replaces it, so each click
    ''' shows a newly built wizard instead of reusing the old instance.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub

    ''' <summary>
    ''' Integer mirrors of the nine boxes, kept in step by the digit, clear and save handlers; VB
    ''' converts the box text to Integer on each assignment. Boxes 1/2/3, 4b/5/6 and 7b/8/9 are the
    ''' set, weight and reps of the three lines.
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
    ''' Set to 1 right after a clear press empties the focused box, and a second clear press while
    ''' it is 1 empties all nine. Digit presses and any box gaining focus set it back to 0.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' Set to 1 while a save runs. The save handler does nothing while it is 1 and resets it to 0
    ''' on both the success path and the failure path.
    ''' </summary>
    Dim savecounter As Integer = 0
    Dim user_name As String
    ''' <summary>
    ''' Set to Date.Today by each save. Today carries no time of day, so all saves on one day store
    ''' the same value.
    ''' </summary>
    Private workout_date As Date
    ''' <summary>
    ''' The exercise name that is written to, and filtered on, in workout_ppc. Both save and
    ''' autofill set it to the same literal before use.
    ''' </summary>
    Private thisexercise As String

    ''' <summary>
    ''' Values bound to the insert parameters, one group per row: group 1 from boxes 1/2/3, group 2
    ''' from 4b/5/6 and group 3 from 7b/8/9.
    ''' </summary>
    Private exSet1 As Int32
    Private exWeight1 As Int32
    Private exReps1 As Int32

    Private exSet2 As Int32
    Private exWeight2 As Int32
    Private exReps2 As Int32

    Private exSet3 As Int32
    Private exWeight3 As Int32
    Private exReps3 As Int32

    ''' <summary>
    ''' Alternates between 0 and 1. At 0 the next check-state change runs autofill and sets it to 1;
    ''' at 1 the next change clears the boxes and sets it back to 0. It follows changes, not the
    ''' checked state itself.
    ''' </summary>
    Dim checkboxcounter As Integer = 0
    ''' <summary>
    ''' Filled by autofill from the newest saved rows; autofill resets them to 0 first.
    ''' </summary>
    Private SET1 As Int32
    Private WEIGHT1 As Int32
    Private REPS1 As Int32
    Private SET2 As Int32
    Private WEIGHT2 As Int32
    Private REPS2 As Int32
    Private SET3 As Int32
    Private WEIGHT3 As Int32
    Private REPS3 As Int32

    Private Sub Rope_Crunches_Sheet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Puts focus in the first box so the keypad writes there from the start, since every
        ' keypad handler only touches a box that reports Focused.
        TextBox1.Focus()

    End Sub

    ''' <summary>
    ''' Digit 1 key. Each block appends to the box that has focus, relying on that box still
    ''' reporting Focused while the picture box is clicked. A digit that pushes the value above
    ''' 10000 restarts the box at that digit alone: "5000" becomes "50001", which is over 10000, so
    ''' the box shows "1".
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, _
         ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Any digit press cancels a pending all-clear, so two clear presses only empty every box
        ' when nothing was typed between them.
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "1"
            ' CDbl parses the text with the new digit added. Starting from a value of 10000 or
            ' less, this check keeps a box filled through the keypad at 10000 or below.
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "1"
            End If
            ' The implicit String-to-Integer conversion keeps the mirror equal to the box. The
            ' save handler re-reads every box anyway.
            textbox1Value = TextBox1.Text
        End If


        ' Only one control holds focus at a time, so at most one of the nine blocks acts per
        ' press; if no box has focus, the press does nothing.
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "1"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "1"
            End If
            textbox2Value = TextBox2.Text
        End If


        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "1"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "1"
            End If
            textbox3Value = TextBox3.Text
        End If


        ' Boxes 4b and 7b start the second and third lines and follow the same append-and-limit
        ' rule.
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "1"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "1"
            End If
            textbox4bValue = TextBox4b.Text
        End If


        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "1"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "1"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "1"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "1"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "1"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "1"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "1"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "1"
            End If
            textbox8Value = TextBox8.Text
        End If


        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "1"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "1"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit 2 key, same pattern as the 1 key: "9999" followed by 2 gives "99992", which is over
    ''' 10000, so the box restarts at "2".
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "2"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "2"
            End If
            textbox1Value = TextBox1.Text
        End If


        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "2"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "2"
            End If
            textbox2Value = TextBox2.Text
        End If


        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "2"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "2"
            End If
            textbox3Value = TextBox3.Text
        End If


        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "2"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "2"
            End If
            textbox4bValue = TextBox4b.Text
        End If


        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "2"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "2"
            End If
            textbox5Value = TextBox5.Text
        End If


        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "2"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "2"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "2"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "2"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "2"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "2"
            End If
            textbox8Value = TextBox8.Text
        End If


        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "2"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "2"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' Digit 3 key: "1000" followed by 3 gives "10003", which is above the limit, so the box
    ''' becomes "3"; "100" followed by 3 gives "1003", which is kept.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "3"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "3"
            End If
            textbox1Value = TextBox1.Text
        End If


        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "3"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "3"
            End If
            textbox2Value = TextBox2.Text
        End If


        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "3"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "3"
            End If
            textbox3Value = TextBox3.Text
        End If


        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "3"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "3"
            End If
            textbox4bValue = TextBox4b.Text
        End If


        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "3"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "3"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "3"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "3"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "3"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "3"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "3"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "3"
            End If
            textbox8Value = TextBox8.Text
        End If


        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "3"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "3"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' Digit 4 key, with the same append-and-limit rule applied to whichever box has focus.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "4"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "4"
            End If
            textbox1Value = TextBox1.Text
        End If


        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "4"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "4"
            End If
            textbox2Value = TextBox2.Text
        End If


        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "4"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "4"
            End If
            textbox3Value = TextBox3.Text
        End If


        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "4"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "4"
            End If
            textbox4bValue = TextBox4b.Text
        End If


        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "4"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "4"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "4"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "4"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "4"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "4"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "4"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "4"
            End If
            textbox8Value = TextBox8.Text
        End If


        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "4"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "4"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' Digit 5 key. Leading zeros stay in the text: "0" followed by 5 shows "05", and both CDbl and
    ''' the Integer mirror read it as 5.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "5"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "5"
            End If
            textbox1Value = TextBox1.Text
        End If


        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "5"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "5"
            End If
            textbox2Value = TextBox2.Text
        End If


        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "5"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "5"
            End If
            textbox3Value = TextBox3.Text
        End If


        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "5"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "5"
            End If
            textbox4bValue = TextBox4b.Text
        End If


        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "5"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "5"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "5"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "5"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "5"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "5"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "5"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "5"
            End If
            textbox8Value = TextBox8.Text
        End If


        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "5"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "5"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' Digit 6 key: "2000" followed by 6 gives "20006", which resets the box to "6"; "200" followed
    ''' by 6 gives "2006", which is kept.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "6"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "6"
            End If
            textbox1Value = TextBox1.Text
        End If


        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "6"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "6"
            End If
            textbox2Value = TextBox2.Text
        End If


        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "6"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "6"
            End If
            textbox3Value = TextBox3.Text
        End If


        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "6"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "6"
            End If
            textbox4bValue = TextBox4b.Text
        End If


        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "6"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "6"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "6"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "6"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "6"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "6"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "6"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "6"
            End If
            textbox8Value = TextBox8.Text
        End If


        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "6"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "6"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' Digit 7 key, same rule: the box keeps the appended text unless it then exceeds 10000.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "7"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "7"
            End If
            textbox1Value = TextBox1.Text
        End If


        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "7"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "7"
            End If
            textbox2Value = TextBox2.Text
        End If


        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "7"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "7"
            End If
            textbox3Value = TextBox3.Text
        End If


        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "7"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "7"
            End If
            textbox4bValue = TextBox4b.Text
        End If


        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "7"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "7"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "7"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "7"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "7"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "7"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "7"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "7"
            End If
            textbox8Value = TextBox8.Text
        End If


        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "7"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "7"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' Digit 8 key, same rule as the other digits.
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "8"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "8"
            End If
            textbox1Value = TextBox1.Text
        End If


        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "8"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "8"
            End If
            textbox2Value = TextBox2.Text
        End If


        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "8"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "8"
            End If
            textbox3Value = TextBox3.Text
        End If


        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "8"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "8"
            End If
            textbox4bValue = TextBox4b.Text
        End If


        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "8"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "8"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "8"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "8"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "8"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "8"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "8"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "8"
            End If
            textbox8Value = TextBox8.Text
        End If


        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "8"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "8"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' Digit 9 key: "999" followed by 9 gives "9999", which is under the limit and stays; one more
    ''' 9 gives "99999" and resets the box to "9".
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "9"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "9"
            End If
            textbox1Value = TextBox1.Text
        End If


        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "9"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "9"
            End If
            textbox2Value = TextBox2.Text
        End If


        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "9"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "9"
            End If
            textbox3Value = TextBox3.Text
        End If


        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "9"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "9"
            End If
            textbox4bValue = TextBox4b.Text
        End If


        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "9"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "9"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "9"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "9"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "9"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "9"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "9"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "9"
            End If
            textbox8Value = TextBox8.Text
        End If


        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "9"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "9"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub


    ''' <summary>
    ''' Digit 0 key. The limit is strictly greater than 10000, so "1000" followed by 0 gives "10000"
    ''' and stays, while "10000" followed by 0 gives "100000" and resets the box to "0".
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "0"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "0"
            End If
            textbox1Value = TextBox1.Text
        End If


        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "0"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "0"
            End If
            textbox2Value = TextBox2.Text
        End If


        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "0"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "0"
            End If
            textbox3Value = TextBox3.Text
        End If


        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "0"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "0"
            End If
            textbox4bValue = TextBox4b.Text
        End If


        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "0"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "0"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "0"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "0"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "0"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "0"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "0"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "0"
            End If
            textbox8Value = TextBox8.Text
        End If


        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "0"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "0"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub


    ''' <summary>
    ''' Clear key with two steps. The first press empties only the focused box and sets clrcounter
    ''' to 1. A second press, with no digit or focus change in between, empties all nine boxes and
    ''' their mirrors.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles PictureBox12.Click

        ' The all-clear runs before the per-box blocks below, so it sees the flag left by the
        ' previous press, not by this one.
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
            ' Moving focus to TextBox1 fires its GotFocus handler, which zeroes clrcounter. If
            ' TextBox1 then reports Focused, its block below runs on the already empty box and
            ' sets clrcounter back to 1, so a further press clears everything again.
            TextBox1.Focus()

        End If
        ' Clears only the box that has focus and arms the all-clear for the next press.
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
    ''' Each GotFocus handler cancels a pending all-clear. So a clear press in one box followed by a
    ''' clear press in another box only empties the second box.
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
    ''' Next-field key. It moves focus through the boxes in the order 1, 2, 3, 4b, 5, 6, 7b, 8, 9
    ''' and wraps from 9 back to 1.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' found limits each press to one move. After TextBox1.Focus(), TextBox2 reports Focused,
        ' and without the flag the next test would move focus on again within the same press.
        Dim found As Int32 = 0
        If TextBox1.Focused = True And found = 0 Then
            TextBox2.Focus()
            found = 1
        End If
        If TextBox2.Focused = True And found = 0 Then
            TextBox3.Focus()
            found = 1
        End If
        If TextBox3.Focused = True And found = 0 Then
            TextBox4b.Focus()
            found = 1
        End If
        If TextBox4b.Focused = True And found = 0 Then
            TextBox5.Focus()
            found = 1
        End If
        If TextBox5.Focused = True And found = 0 Then
            TextBox6.Focus()
            found = 1
        End If
        If TextBox6.Focused = True And found = 0 Then
            TextBox7b.Focus()
            found = 1
        End If
        If TextBox7b.Focused = True And found = 0 Then
            TextBox8.Focus()
            found = 1
        End If
        If TextBox8.Focused = True And found = 0 Then
            TextBox9.Focus()
            found = 1
        End If
        ' Wrap-around: from the last box, focus returns to TextBox1.
        If TextBox9.Focused = True And found = 0 Then
            TextBox1.Focus()
            found = 1
        End If
    End Sub

    ''' <summary>
    ''' Save key. Turns the nine boxes into three rows of workout_ppc, one per line of set, weight
    ''' and reps, then asks whether more sets follow.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles PictureBox13.Click
        ' save data to database
        If savecounter = 0 Then
            ' Raised before any work, so any further call before the handler finishes skips the
            ' whole If and does nothing.
            savecounter = 1
            ' Empty boxes become "0" (VB converts the Integer 0 to text) so the Integer
            ' conversions below get a number. An unfilled line is therefore still saved as a row
            ' of zeros.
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
            ' All nine mirrors are refreshed from the boxes here, so text placed by autofill,
            ' which does not update the mirrors, is still what gets saved.
            textbox1Value = TextBox1.Text
            textbox2Value = TextBox2.Text
            textbox3Value = TextBox3.Text
            textbox4bValue = TextBox4b.Text
            textbox5Value = TextBox5.Text
            textbox6Value = TextBox6.Text
            textbox7bValue = TextBox7b.Text
            textbox8Value = TextBox8.Text
            textbox9Value = TextBox9.Text

            ' Each line of three boxes becomes one row in the order set_number, weight, reps.
            ' Example: boxes 1/2/3 holding 1, 50 and 12 give exSet1 = 1, exWeight1 = 50 and
            ' exReps1 = 12 for the first insert.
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
            Me.workout_date = Date.Today
            ' A fixed value stored in the user_name column of every row; autofill does not filter
            ' on it and finds rows by exercise only.
            user_name = "xxx"
            ' This must match the literal that autofill filters on, or autofill will not find the
            ' saved rows.
            thisexercise = "Rope Crunches"
            ' This local shadows the field, and the date parameters below read the local copy.
            Dim workout_date As Date = Me.workout_date

            ' Declared before Try so that Catch and Finally can reach them. tx stays Nothing until
            ' the transaction begins, which Catch checks before rolling back.
            Dim conn As SqlCeConnection = Nothing
            Dim tx As SqlCeTransaction = Nothing

            ' The three inserts run in order on one connection in one transaction. A
            ' SqlCeException in any of them skips the rest, is rolled back and is reported below;
            ' the boxes keep their values.
            Try

                '''''''''' here is set data and connection



                conn = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")

                ' All three commands come from one connection, so they can share the single
                ' transaction attached below.
                Dim comm1 As SqlCeCommand = conn.CreateCommand
                Dim comm2 As SqlCeCommand = conn.CreateCommand
                Dim comm3 As SqlCeCommand = conn.CreateCommand


                ' SQL Server Compact binds ? placeholders by position, so the parameters must be
                ' added in the same order as the column list. The names only serve the lookups
                ' below.
                comm1.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"

                ' The NChar sizes 30 and 35 fix the parameter lengths for user_name and exercise.
                comm1.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                comm1.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                comm1.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                comm1.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                comm1.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                comm1.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                comm1.Parameters("user_name").Value = user_name
                comm1.Parameters("date").Value = workout_date
                comm1.Parameters("exercise").Value = thisexercise
                comm1.Parameters("set_number").Value = exSet1
                comm1.Parameters("weight").Value = exWeight1
                comm1.Parameters("reps").Value = exReps1
                ' The connection opens only after comm1 is fully prepared. The transaction begins
                ' and is given to all three commands before the first insert, so every insert
                ' below runs inside it.
                conn.Open()
                tx = conn.BeginTransaction()
                comm1.Transaction = tx
                comm2.Transaction = tx
                comm3.Transaction = tx
                comm1.ExecuteNonQuery()

                ' Second line, boxes 4b/5/6, prepared with the same text and parameter order as
                ' the first insert.
                comm2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"

                comm2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                comm2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                comm2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                comm2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                comm2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                comm2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                comm2.Parameters("user_name").Value = user_name
                comm2.Parameters("date").Value = workout_date
                comm2.Parameters("exercise").Value = thisexercise
                comm2.Parameters("set_number").Value = exSet2
                comm2.Parameters("weight").Value = exWeight2
                comm2.Parameters("reps").Value = exReps2

                comm2.ExecuteNonQuery()

                ' Third line, boxes 7b/8/9, inserted last in the same transaction.
                comm3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"

                comm3.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                comm3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                comm3.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                comm3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                comm3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                comm3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                comm3.Parameters("user_name").Value = user_name
                comm3.Parameters("date").Value = workout_date
                comm3.Parameters("exercise").Value = thisexercise
                comm3.Parameters("set_number").Value = exSet3
                comm3.Parameters("weight").Value = exWeight3
                comm3.Parameters("reps").Value = exReps3

                comm3.ExecuteNonQuery()
                ' Commits only after all three inserts succeed, so a save stores either all three
                ' rows or none.
                tx.Commit()

            Catch ex As SqlCeException
                ' tx is still Nothing if the failure came before BeginTransaction, for example on
                ' Open, and then there is nothing to roll back.
                If tx IsNot Nothing Then
                    tx.Rollback()
                End If
                MsgBox("Your " & thisexercise & " sets could not be saved. " & ex.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                ' Re-arms the save key, and Return skips the success prompt; Finally still closes
                ' the connection.
                savecounter = 0
                Return
            Finally
                ' Runs on success and failure alike, and closes the connection only if it got as
                ' far as opening.
                If conn.State = ConnectionState.Open Then
                    conn.Close()

                End If
            End Try
            ' Both answers clear the boxes and mirrors and untick the check box. Yes keeps the
            ' sheet open with focus on TextBox1 for the next three sets; No hides it.
            Dim Response As MsgBoxResult = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")
            If Response = MsgBoxResult.Yes Then
                ' Action to take when user selects yes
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
                ' Unticking a ticked box raises CheckStateChanged while checkboxcounter is 1, so
                ' that handler also clears the boxes and resets the counter to 0, keeping the
                ' toggle in step. If the box was already unticked, no event fires.
                CheckBox1.CheckState = CheckState.Unchecked
                TextBox1.Focus()
            End If

            If Response = MsgBoxResult.No Then
                ' Action to take when user selects no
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
                ' Hide leaves the form and its fields alive; the sheet is not closed here.
                Me.Hide()


            End If
            ' Reached after either answer, and re-arms the save key.
            savecounter = 0
        End If
    End Sub

    ''' <summary>
    ''' Toggle handler. The first change after a reset fills the boxes through autofill and the next
    ''' one empties them. Because it counts changes, unticking through the save handler also lands
    ''' on the clear branch and resets the count.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        If checkboxcounter = 0 Then
            autofill()
            checkboxcounter = checkboxcounter + 1

        Else
            ' The clear branch repeats the save handler's reset of boxes and mirrors, then returns
            ' focus to TextBox1.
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
    ''' Fills the nine boxes from the last saved Rope Crunches rows. Row 1 read goes to 7b/8/9, row
    ''' 2 to 4b/5/6 and row 3 to 1/2/3.
    ''' </summary>
    Public Sub autofill()
        ' counter numbers the rows read, starting at 1 for the newest. It decides which of the
        ' three SET/WEIGHT/REPS groups a row fills.
        Dim counter As Int32 = 1
        Dim lastDate As Date
        thisexercise = "Rope Crunches"
        ' Groups start at 0, so any group that gets no row, as when no Rope Crunches rows exist,
        ' ends up as empty boxes below.
        SET1 = 0
        WEIGHT1 = 0
        REPS1 = 0
        SET2 = 0
        WEIGHT2 = 0
        REPS2 = 0
        SET3 = 0
        WEIGHT3 = 0
        REPS3 = 0
        ' The boxes are emptied first; autofill never touches the textboxNValue mirrors.
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""
        ' Uses its own connection, opened here and closed after the reader, with no transaction
        ' because it only reads.
        Dim cnn As SqlCeConnection = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        cnn.Open()

        Dim sql As String
        ' Selects only the columns copied into the boxes; exercise_id is used only for ordering.
        sql = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "

        sql = sql + "(exercise = ?"

        ' Newest date first, then newest row first within a date. Date.Today is stored without
        ' a time, so every save on one day shares a date. Each save writes three rows, all-zero
        ' ones included, so the first three are the last save, its third line first.
        sql = sql + ")  ORDER BY date DESC,exercise_id DESC"
        Dim cmd As SqlCeCommand = New SqlCeCommand(sql, cnn)
        ' Uses the same NChar(35) definition as the exercise parameter of the inserts.
        cmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        cmd.Parameters("exercise").Value = thisexercise
        ' The reader moves forward only, so rows arrive in the ORDER BY order and counter follows
        ' that order.
        Dim dr As SqlCeDataReader = cmd.ExecuteReader
        While dr.Read

            ' Only the first three rows are kept; later rows are read and ignored. Rows from an
            ' older date than the newest are not used.
            If counter = 1 Then
                ' The first row fixes the date. Any later row with another date ends the loop, so
                ' rows are taken only from the newest day.
                lastDate = CDate(dr("date"))
            ElseIf CDate(dr("date")) <> lastDate Then
                Exit While
            End If
            If counter = 3 Then
                SET1 = CInt(dr("set_number"))
                WEIGHT1 = CInt(dr("weight"))
                REPS1 = CInt(dr("reps"))
            ElseIf counter = 2 Then
                SET2 = CInt(dr("set_number"))
                WEIGHT2 = CInt(dr("weight"))
                REPS2 = CInt(dr("reps"))
            ElseIf counter = 1 Then
                SET3 = CInt(dr("set_number"))
                WEIGHT3 = CInt(dr("weight"))
                REPS3 = CInt(dr("reps"))
            End If

            ' Incremented for every row read from the newest day, including rows past the third
            ' that no group takes.
            counter = counter + 1
        End While
        ' The reader is closed before its connection.
        dr.Close()
        cnn.Close()
        ' counter is still 1 when no row was read.
        If counter = 1 Then
            ' The message is shown, but the method carries on; with every group still 0, all boxes
            ' stay blank.
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
        End If


        ' Int32 values are written as text, and a 0 is turned back into an empty box. Example:
        ' REPS1 = 0 gives "0", CDbl reads 0, and TextBox3 is left empty. So the all-zero rows that
        ' a save writes for unused lines come back as blank lines.
        TextBox1.Text = SET1
        If CDbl(TextBox1.Text) = 0 Then
            TextBox1.Text = ""
        End If
        TextBox2.Text = WEIGHT1
        If CDbl(TextBox2.Text) = 0 Then
            TextBox2.Text = ""
        End If
        TextBox3.Text = REPS1
        If CDbl(TextBox3.Text) = 0 Then
            TextBox3.Text = ""
        End If
        TextBox4b.Text = SET2
        If CDbl(TextBox4b.Text) = 0 Then
            TextBox4b.Text = ""
        End If
        TextBox5.Text = WEIGHT2
        If CDbl(TextBox5.Text) = 0 Then
            TextBox5.Text = ""
        End If
        TextBox6.Text = REPS2
        If CDbl(TextBox6.Text) = 0 Then
            TextBox6.Text = ""
        End If
        ' Group 3, filled from the newest row, goes to the last line of boxes.
        TextBox7b.Text = SET3
        If CDbl(TextBox7b.Text) = 0 Then
            TextBox7b.Text = ""
        End If
        TextBox8.Text = WEIGHT3
        If CDbl(TextBox8.Text) = 0 Then
            TextBox8.Text = ""
        End If
        TextBox9.Text = REPS3
        If CDbl(TextBox9.Text) = 0 Then
            TextBox9.Text = ""
        End If

    End Sub
End Class
