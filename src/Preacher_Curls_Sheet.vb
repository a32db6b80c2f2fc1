' Runs an entry sheet for one exercise, where nine text boxes hold three lines of set number,
' weight and reps. Picture-box keys append digits to whichever box has focus, move focus through
' the boxes, and clear one box or, on a second press, all nine, while the textboxNValue fields
' keep an Integer copy of each box. The save key turns blanks into 0 and writes three workout_ppc
' rows, one per line, through SQL Server Compact. It then clears the sheet and either stays open
' or hides. Ticking CheckBox1 runs autofill, which reloads the newest saved lines from the same
' database file, and unticking it clears the sheet again; clrcounter, savecounter and
' checkboxcounter carry state between these handlers.
Imports System.Data.SqlServerCe

Public Class Preacher_Curls_Sheet
    ''' <summary>
    ''' Integer copies of the nine boxes, set by the key handlers and cleared with them. Boxes 1, 2,
    ''' 3 form the first line (set, weight, reps), 4b, 5, 6 the second and 7b, 8, 9 the third.
    ''' autofill fills the boxes without touching these copies, so the save reads them again from
    ''' the text before use.
    ''' </summary>
    Private textbox1Value, textbox2Value, textbox3Value As Integer
    Private textbox4bValue, textbox5Value, textbox6Value As Integer
    Private textbox7bValue, textbox8Value, textbox9Value As Integer
    ''' <summary>
    ''' Is 1 only right after the clear key has emptied the focused box. Any digit key, or any box
    ''' gaining focus, sets it back to 0. The clear key uses it to tell a first press (one box) from
    ''' a second press (all nine).
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' Is 1 while a save is running, and the save handler ignores clicks until it is 0 again. It
    ''' goes back to 0 on a database error or when the save ends.
    ''' </summary>
    Dim savecounter As Integer = 0
    Dim user_name As String
    Dim workout_date As Date
    Dim thisexercise As String
    ''' <summary>
    ''' Values bound to the three inserts, copied from the textboxNValue fields at save time.
    ''' </summary>
    Dim exSet1, exWeight1, exReps1 As Integer
    Dim exSet2, exWeight2, exReps2 As Integer
    Dim exSet3, exWeight3, exReps3 As Integer
    ''' <summary>
    ''' Treats CheckBox1 changes as a toggle: 0 means the next change runs autofill, and 1 means the
    ''' next change clears the sheet. It counts changes and never reads CheckState, so it matches
    ''' the tick only while changes alternate, starting from unticked.
    ''' </summary>
    Dim checkboxcounter As Integer = 0
    ''' <summary>
    ''' Last rows read by autofill. autofill resets them to 0 first.
    ''' </summary>
    Dim SET1, WEIGHT1, REPS1 As Integer
    Dim SET2, WEIGHT2, REPS2 As Integer
    Dim SET3, WEIGHT3, REPS3 As Integer

    ''' <summary>
    ''' Entry point when this form is the startup object. The message loop runs until this form
    ''' closes.
    ''' </summary>
    Public Shared Sub Main()
        System.Windows.Forms.Application.Run(New Preacher_Curls_Sheet)
    End Sub

    ''' <summary>
    ''' Always ends with a newly created WorkoutWizard shown. An existing one held in formTracker is
    ''' closed first rather than reused.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        'opens the main WorkoutWizard form
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub

    Private Sub Preacher_Curls_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'when form launches, begin with Exercise textbox 1
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Digit key 1. PictureBox2 to PictureBox10 repeat the same steps for 2 to 9 and 0. The digit
    ''' goes only to a box that has focus, so nothing changes when no box has focus. clrcounter goes
    ''' back to 0, so a following clear press empties just one box. The comparison with 10000 uses
    ''' VB's implicit conversion of the text to a number, so it needs text that converts.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "1"
            ' Caps each box at 10000. "1000" plus "1" gives "10001", which is over the cap, so the
            ' box restarts as just "1". "999" plus "1" gives "9991", which is kept.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If
            ' Keeps the Integer copy in step with the text after every key, including the restart
            ' case. Because of the cap, it stays far below the Integer limit.
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "1"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "1"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "1"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "1"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "1"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "1"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "1"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "1"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "1"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "1"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "1"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "1"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "1"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "1"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "1"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "1"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit key 2, with the same steps as key 1. For example, "5000" becomes "50002", which is
    ''' over 10000, so the box restarts as "2".
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "2"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "2"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "2"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "2"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "2"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "2"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "2"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "2"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "2"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "2"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "2"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "2"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "2"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "2"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "2"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "2"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "2"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "2"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "3"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "3"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "3"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "3"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "3"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "3"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "3"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "3"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "3"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "3"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "3"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "3"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "3"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "3"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "3"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "3"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "3"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "3"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "4"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "4"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "4"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "4"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "4"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "4"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "4"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "4"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "4"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "4"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "4"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "4"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "4"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "4"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "4"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "4"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "4"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "4"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "5"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "5"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "5"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "5"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "5"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "5"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "5"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "5"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "5"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "5"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "5"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "5"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "5"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "5"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "5"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "5"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "5"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "5"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "6"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "6"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "6"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "6"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "6"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "6"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "6"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "6"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "6"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "6"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "6"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "6"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "6"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "6"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "6"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "6"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "6"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "6"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "7"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "7"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "7"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "7"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "7"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "7"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "7"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "7"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "7"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "7"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "7"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "7"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "7"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "7"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "7"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "7"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "7"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "7"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "8"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "8"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "8"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "8"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "8"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "8"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "8"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "8"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "8"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "8"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "8"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "8"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "8"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "8"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "8"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "8"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "8"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "8"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "9"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "9"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "9"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "9"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "9"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "9"
            End If
            textbox3Value = TextBox3.Text
        End If


        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "9"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "9"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "9"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "9"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "9"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "9"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "9"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "9"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "9"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "9"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "9"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "9"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit key 0, with the same steps as key 1. On an empty box it gives "0", and a later "5"
    ''' gives "05", stored as 5. "1000" becomes "10000", which equals the cap and stays. "10000"
    ''' becomes "100000", so the box restarts as "0".
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "0"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "0"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "0"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "0"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "0"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "0"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "0"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "0"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "0"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "0"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "0"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "0"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "0"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "0"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "0"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "0"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "0"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "0"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Clear key. A first press empties only the focused box and sets clrcounter to 1. A second
    ''' press, with no digit key and no focus change in between, empties all nine and puts focus on
    ''' TextBox1.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        ' Second press: all nine boxes go back to blank and their Integer copies to 0.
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
            ' If TextBox1 did not already have focus, moving focus to it runs its GotFocus
            ' handler, which sets clrcounter to 0. Once TextBox1 holds focus, the TextBox1 check
            ' below also runs, so clrcounter ends at 1 and another press clears all nine again.
            TextBox1.Focus()
        End If
        ' First press: only the focused box is emptied, and clrcounter is set to 1 so the next
        ' press clears all nine.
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
    ''' Moving to any box cancels a pending clear-all, so the next clear press empties only the box
    ''' that now has focus. Each of the nine GotFocus handlers does the same.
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
    ''' Next key: moves focus one box along the order 1, 2, 3, 4b, 5, 6, 7b, 8, 9, and from 9 back
    ''' to 1. If no box has focus, nothing moves.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' i stops the chain after the first move. The checks run top to bottom and each one reads
        ' Focused again. Without i, TextBox1 focused would pass focus to 2, the next check would
        ' then see 2 focused and pass it to 3, and so on around the list, ending back at TextBox1.
        Dim i As Integer = 0
        If TextBox1.Focused And i = 0 Then
            TextBox2.Focus()
            i = 1
        End If
        If TextBox2.Focused And i = 0 Then
            TextBox3.Focus()
            i = 1
        End If
        If TextBox3.Focused And i = 0 Then
            TextBox4b.Focus()
            i = 1
        End If
        If TextBox4b.Focused And i = 0 Then
            TextBox5.Focus()
            i = 1
        End If
        If TextBox5.Focused And i = 0 Then
            TextBox6.Focus()
            i = 1
        End If
        If TextBox6.Focused And i = 0 Then
            TextBox7b.Focus()
            i = 1
        End If
        If TextBox7b.Focused And i = 0 Then
            TextBox8.Focus()
            i = 1
        End If
        If TextBox8.Focused And i = 0 Then
            TextBox9.Focus()
            i = 1
        End If
        ' Wraps from the last box to the first.
        If TextBox9.Focused And i = 0 Then
            TextBox1.Focus()
            i = 1
        End If
    End Sub
    ''' <summary>
    ''' Save key. It fills blanks with 0, reads the nine boxes into three lines and inserts them as
    ''' three rows. It then asks whether more sets follow and clears the sheet for either answer.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        Dim PromptResult As MsgBoxResult
        ' Re-entry guard: while savecounter is 1, clicks on this key do nothing.
        If savecounter = 0 Then
            savecounter = 1
            ' A blank box is saved as 0. The Integer 0 becomes the text "0" through implicit
            ' conversion, and the boxes show it until the sheet is cleared below.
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
            ' Values come from the text, not from the copies kept by the key handlers. Boxes
            ' filled by autofill, or by the 0 defaults above, are therefore saved as shown.
            textbox1Value = TextBox1.Text
            textbox2Value = TextBox2.Text
            textbox3Value = TextBox3.Text
            textbox4bValue = TextBox4b.Text
            textbox5Value = TextBox5.Text
            textbox6Value = TextBox6.Text
            textbox7bValue = TextBox7b.Text
            textbox8Value = TextBox8.Text
            textbox9Value = TextBox9.Text
            ' The first line (boxes 1, 2, 3) becomes the first insert, the second line the second
            ' and the third line the third. autofill reads rows back newest first and puts the
            ' first row it reads on the third line.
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
            ' Date.Today has no time part, so every save made on one day carries the same date.
            ' autofill tells those saves apart by exercise_id.
            workout_date = Date.Today
            ' The same fixed user name goes on every row, and nothing on this sheet changes it.
            user_name = "xxx"
            Dim cnn As SqlCeConnection
            Dim date1 As Global.System.DateTime = workout_date
            ' autofill filters on this exact exercise text, so it must match the string set there.
            thisexercise = "Preacher Curls"
            'insert the data into the record
            cnn = Nothing
            Try
                ' The connection is created inside the Try so that database errors raised by the
                ' inserts reach the SqlCeException handler. It is opened only just before the
                ' first insert runs.
                cnn = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
                Dim Incmd1 As SqlCeCommand
                Dim Incmd2 As SqlCeCommand
                Dim Incmd3 As SqlCeCommand
                Incmd1 = cnn.CreateCommand
                Incmd2 = cnn.CreateCommand
                Incmd3 = cnn.CreateCommand
                'Command 1
                Incmd1.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number," & _
                  "weight,reps) Values (?,?,?,?,?,?)"
                ' With ? placeholders there are no names to match, so values bind in the order the
                ' parameters are added. That order must follow the column list: user_name, date,
                ' exercise, set_number, weight, reps. The names given here are used only to set
                ' the values below.
                Incmd1.Parameters.Add(New SqlCeParameter("user_name", _
                       SqlDbType.NChar, 30))
                Incmd1.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                Incmd1.Parameters.Add(New SqlCeParameter("exercise", _
                            SqlDbType.NChar, 35))
                Incmd1.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                Incmd1.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                Incmd1.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                Incmd1.Parameters("user_name").Value = user_name
                Incmd1.Parameters("date").Value = workout_date
                Incmd1.Parameters("exercise").Value = thisexercise
                Incmd1.Parameters("set_number").Value = exSet1
                Incmd1.Parameters("weight").Value = exWeight1
                Incmd1.Parameters("reps").Value = exReps1
                'End Command 1

                'Command 2
                cnn.Open()
                ' The first insert runs only after Open. The command could be built while the
                ' connection was still closed, because only execution needs an open connection.
                Incmd1.ExecuteNonQuery()
                ' Second insert, with the same column list and parameter order, using line two's
                ' values.
                Incmd2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number," & _
                  "weight,reps) Values (?,?,?,?,?,?)"
                Incmd2.Parameters.Add(New SqlCeParameter("user_name", _
                       SqlDbType.NChar, 30))
                Incmd2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                Incmd2.Parameters.Add(New SqlCeParameter("exercise", _
                            SqlDbType.NChar, 35))
                Incmd2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                Incmd2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                Incmd2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                Incmd2.Parameters("user_name").Value = user_name
                Incmd2.Parameters("date").Value = workout_date
                Incmd2.Parameters("exercise").Value = thisexercise
                Incmd2.Parameters("set_number").Value = exSet2
                Incmd2.Parameters("weight").Value = exWeight2
                Incmd2.Parameters("reps").Value = exReps2
                Incmd2.ExecuteNonQuery()
                'End Command 2

                'Command 3
                Incmd3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number," & _
                  "weight,reps) Values (?,?,?,?,?,?)"
                Incmd3.Parameters.Add(New SqlCeParameter("user_name", _
                       SqlDbType.NChar, 30))
                Incmd3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                Incmd3.Parameters.Add(New SqlCeParameter("exercise", _
                            SqlDbType.NChar, 35))
                Incmd3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                Incmd3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                Incmd3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                Incmd3.Parameters("user_name").Value = user_name
                Incmd3.Parameters("date").Value = workout_date
                Incmd3.Parameters("exercise").Value = thisexercise
                Incmd3.Parameters("set_number").Value = exSet3
                Incmd3.Parameters("weight").Value = exWeight3
                Incmd3.Parameters("reps").Value = exReps3
                ' Each insert commits on its own, with no transaction around the three. A failure
                ' on the second or third insert leaves the earlier rows in the table.
                Incmd3.ExecuteNonQuery()
                'End Command 3

            Catch SqlCeException1 As SqlCeException
                'database errors are reported and the save stops here
                MsgBox("Your " + thisexercise + " sets could not be saved. " + SqlCeException1.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                ' Resetting the guard lets the user press save again; the values stay in the
                ' boxes. Exit Sub still runs the Finally block, so the connection is closed before
                ' the handler leaves.
                savecounter = 0
                Exit Sub
            Finally
                ' Closes the connection only if Open succeeded, whether the inserts finished or
                ' failed.
                If cnn.State = ConnectionState.Open Then
                    cnn.Close()
                End If
            End Try

            Dim prompt1 As String
            prompt1 = ("Your " + thisexercise + " sets have been saved. Will you be adding more sets for this exercise?")
            ' Reached only after all three inserts ran. The answer decides whether the sheet stays
            ' open for more sets.
            PromptResult = MsgBox(prompt1, MsgBoxStyle.YesNo, "Workout Wizard")

            ' Yes: empty the sheet for the next sets and start again at the first box.
            If PromptResult = MsgBoxResult.Yes Then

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

                ' Unticking raises CheckStateChanged only if the box was ticked. That handler then
                ' clears the boxes again and sets checkboxcounter back to 0, so the next tick runs
                ' autofill. If the box was already unticked, nothing fires and the counter is
                ' unchanged.
                CheckBox1.CheckState = CheckState.Unchecked

                TextBox1.Focus()
            End If
            ' No: empty the sheet the same way, then hide the form.
            If PromptResult = MsgBoxResult.No Then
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

                ' Hide only makes the form invisible; it is not closed or disposed here.
                Me.Hide()

            End If
            ' Re-arms the save key after either answer.
            savecounter = 0
        End If
    End Sub

    ''' <summary>
    ''' Alternates on each change of CheckBox1: the first change fills the boxes from the last save,
    ''' and the next change clears them.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        ' checkboxcounter is raised only after autofill returns. If autofill throws, the exception
        ' leaves this handler with the counter still 0, so the next change tries autofill again.
        If checkboxcounter = 0 Then
            Call autofill()
            checkboxcounter = checkboxcounter + 1
        Else
            ' Clears the text and the Integer copies and returns focus to the first box. Setting
            ' checkboxcounter to 0 makes the next change run autofill.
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
    ''' Fills the nine boxes from the last save's three rows of the newest date for this
    ''' exercise. Unlike the save, database errors here are not caught and reach the caller.
    ''' </summary>
    Sub autofill()
        'retrieve last session for this exercise
        Dim cmd1 As SqlCeCommand
        Dim da As SqlCeDataReader
        ' Counts rows read: 1 for the first, 2 for the second, 3 for the third. Rows beyond the
        ' third raise it further but match no branch below.
        Dim thisset As Integer = 1
        ' Takes the date of the first row read, which is the newest date. A row with any other
        ' date ends the loop.
        Dim lastDate As Date
        thisexercise = "Preacher Curls"
        ' Zeroing first means that any line with no matching row stays 0 and is shown blank below.
        SET1 = 0 : WEIGHT1 = 0 : REPS1 = 0
        SET2 = 0 : WEIGHT2 = 0 : REPS2 = 0
        SET3 = 0 : WEIGHT3 = 0 : REPS3 = 0
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""

        ' Same database file the save writes to.
        Dim cn1 As New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        cn1.Open()

        Dim sql1 As String
        ' The order puts the newest date first, with the newest rows first within that date. Only
        ' the first three rows are used, the third line first. Two saves on one day with sets
        ' 1, 2, 3 and 4, 5, 6 show sets 4, 5, 6. Rows saved with all three fields blank (0, 0, 0)
        ' are read too. If the newest date has fewer than three rows, the rest stay blank;
        ' earlier days are not used.
        sql1 = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        sql1 = sql1 + "(exercise = ?"
        sql1 = sql1 + ")  ORDER BY date DESC,exercise_id DESC"

        ' The single ? binds to the exercise parameter added next. It must hold the same text the
        ' save writes in the exercise column.
        cmd1 = New Global.System.Data.SqlServerCe.SqlCeCommand(sql1, cn1)
        cmd1.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        cmd1.Parameters("exercise").Value = thisexercise

        da = cmd1.ExecuteReader

        ' Reading continues past the third row until the date changes or the rows run out. Only
        ' the first three rows assign anything.
        Do While (da.Read())
            If thisset = 1 Then lastDate = da.Item("date")
            ' The first row always passes, because lastDate was just taken from it.
            If da.Item("date") <> lastDate Then Exit Do
            ' The newest row goes to the third line, the next to the second and the third row read
            ' to the first. The save inserts line one, two, three in that order, so when
            ' exercise_id grows with each insert, each row returns to the line it came from.
            ' Example: a save of (1,50,10), (2,50,8), (3,45,8) reads (3,45,8) first, into SET3,
            ' WEIGHT3, REPS3.
            If thisset = 3 Then
                SET1 = da.Item("set_number")
                WEIGHT1 = da.Item("weight")
                REPS1 = da.Item("reps")
            ElseIf thisset = 2 Then
                SET2 = da.Item("set_number")
                WEIGHT2 = da.Item("weight")
                REPS2 = da.Item("reps")
            ElseIf thisset = 1 Then
                SET3 = da.Item("set_number")
                WEIGHT3 = da.Item("weight")
                REPS3 = da.Item("reps")
            End If
            thisset = thisset + 1
        Loop
        ' Closes the reader before the connection it uses.
        da.Close()
        cn1.Close()

        ' thisset is still 1 when no row was read.
        If thisset = 1 Then
            ' No rows exist for this exercise at all. The boxes are still set below and stay
            ' blank, because every field is 0.
            MsgBox("Sorry, There are no entries to display for this exercise.", _
                     MsgBoxStyle.OkOnly, "Workout Wizard")
        End If
        ' Each field is written as text, and a 0 is then blanked, so a saved 0, including a box
        ' that was saved blank, shows as an empty box. For example, SET1 = 0 gives "0", which
        ' equals 0, so the box is emptied, while WEIGHT1 = 50 stays "50".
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

        ' Second line, from the second row read.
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

        ' Third line, from the newest row read.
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
