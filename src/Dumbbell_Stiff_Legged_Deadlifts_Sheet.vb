' Runs a keypad-driven entry sheet for up to three sets of one exercise and stores them in a local
' SQL Server Compact database. Each set is a row of set number, weight and reps across nine text
' boxes. Ten picture-box keys append digits to the focused box, one key moves focus to the next
' box in a loop, and one clears a box or, pressed twice in a row, all nine. The save key inserts
' three rows into workout_ppc under today's date. The check box alternately fills the boxes from
' the last save through autofill and clears them, with three counter fields carrying state between
' clicks.
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Public Class Dumbbell_Stiff_Legged_Deadlifts_Sheet
    ''' <summary>
    ''' Integer copies of the nine boxes in the order set, weight, reps for row one (TextBox1 to 3),
    ''' row two (TextBox4b, 5, 6) and row three (TextBox7b, 8, 9). Digit keys, the clear key, the
    ''' check box and the save key keep them in step with the box text, and an emptied box maps to
    ''' 0.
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
    ''' 1 means the clear key has just emptied a box with no digit or focus change since, so the
    ''' next clear press empties all nine. Every digit key and every box's GotFocus handler set it
    ''' back to 0.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' Guard for the save key: 1 while a save is under way, back to 0 when it ends or the insert
    ''' fails, so a click that arrives in between does nothing.
    ''' </summary>
    Dim savecounter As Integer = 0
    ''' <summary>
    ''' Values shared by all three inserts, set in the save handler; thisexercise is also set by
    ''' autofill and appears in the save messages.
    ''' </summary>
    Dim user_name As String
    Dim workout_date As Date
    Dim thisexercise As String
    ''' <summary>
    ''' The values bound to the three inserts, copied from the textbox fields at save time, one set,
    ''' weight and reps per row of boxes.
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
    ''' Chooses the check box branch: 0 means the next change fills the boxes through autofill, 1
    ''' means it clears them. The handler flips it on each change instead of reading CheckState.
    ''' </summary>
    Dim checkboxcounter As Integer = 0
    ''' <summary>
    ''' Slots filled by autofill: SET1, WEIGHT1, REPS1 feed the first row of boxes, SET2 to REPS2
    ''' the second, SET3 to REPS3 the third. Each is reset to 0 on entry to autofill so a slot that
    ''' gets no row shows blank.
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
    ''' Application.Run shows a new sheet as the main form and returns only when that form closes.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New Dumbbell_Stiff_Legged_Deadlifts_Sheet)
    End Sub
    ''' <summary>
    ''' Closes any instance already held in formTracker.frmWorkoutWizard and replaces it with a new
    ''' one before showing it, so the wizard opens fresh each time this menu item is used.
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
    ''' Every key handler acts only on the box that holds the focus, so the first box is focused at
    ''' load to give the keypad a target.
    ''' </summary>
    Private Sub Dumbbell_Stiff_Legged_Deadlifts_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Focus()
    End Sub
    ''' <summary>
    ''' Digit key 1. Only one box holds the focus, so at most one of the nine blocks runs, and none
    ''' if focus is outside the boxes. The digit is appended, and the result may not exceed 10000:
    ''' "1000" becomes "10001", which is over the limit, so the box restarts as "1". Resetting
    ''' clrcounter cancels a pending clear-all.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "1"
            ' VB converts the text to a number here, so the test is numeric: 10000 itself passes,
            ' 10001 and above restart the box with the pressed digit.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"

            End If
            ' Assigning the text to the Integer field converts it; after the limit check it is at
            ' most 10000, well inside Integer range.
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
    ''' Digit key 2, same steps as key 1: "12" becomes "122", while "5000" becomes "50002", over
    ''' 10000, so the box restarts as "2".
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

    ''' <summary>
    ''' Digit key 3: "2" becomes "23", while "9999" becomes "99993", over 10000, so the box restarts
    ''' as "3".
    ''' </summary>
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

    ''' <summary>
    ''' Digit key 4: an empty box becomes "4", while "1234" becomes "12344", over 10000, so the box
    ''' restarts as "4".
    ''' </summary>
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

    ''' <summary>
    ''' Digit key 5: "10" becomes "105", while "2000" becomes "20005", over 10000, so the box
    ''' restarts as "5".
    ''' </summary>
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

    ''' <summary>
    ''' Digit key 6: "3" becomes "36", while "1500" becomes "15006", over 10000, so the box restarts
    ''' as "6".
    ''' </summary>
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

    ''' <summary>
    ''' Digit key 7: "4" becomes "47", while "1001" becomes "10017", over 10000, so the box restarts
    ''' as "7".
    ''' </summary>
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

    ''' <summary>
    ''' Digit key 8: "6" becomes "68", while "8888" becomes "88888", over 10000, so the box restarts
    ''' as "8".
    ''' </summary>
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

    ''' <summary>
    ''' Digit key 9: "9" becomes "99", while "1000" becomes "10009", over 10000, so the box restarts
    ''' as "9".
    ''' </summary>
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
    ''' Digit key 0: an empty box becomes "0", and "1000" becomes "10000", which equals the limit
    ''' and stays; a further 0 gives "100000", so the box restarts as "0".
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
    ''' Clear key. The first press empties only the focused box and its Integer field and sets
    ''' clrcounter to 1. A second press with no digit key or focus change in between empties all
    ''' nine and moves focus to TextBox1.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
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
            ' Focusing TextBox1 raises its GotFocus handler, which resets clrcounter; if TextBox1
            ' takes the focus here, the TextBox1 check below also runs, emptying it again and
            ' leaving clrcounter at 1.
            TextBox1.Focus()
        End If
        ' These checks run on every press, after a clear-all too; each one arms clrcounter so a
        ' directly following press clears all nine.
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
    ''' A box gaining focus cancels a pending clear-all, so the next clear press after moving
    ''' empties only the newly focused box. The other eight GotFocus handlers do the same for their
    ''' boxes.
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
    ''' Next key: moves focus along TextBox1, 2, 3, 4b, 5, 6, 7b, 8, 9 and from TextBox9 back to
    ''' TextBox1. focuscounter stops the chain after one move: once TextBox2.Focus() runs, TextBox2
    ''' reports Focused, so without it the following checks would pass the focus on, box after box.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        Dim focuscounter As Integer = 0
        If TextBox1.Focused And focuscounter = 0 Then
            TextBox2.Focus()
            focuscounter = 1

        End If
        If TextBox2.Focused And focuscounter = 0 Then
            TextBox3.Focus()
            focuscounter = 1

        End If
        If TextBox3.Focused And focuscounter = 0 Then
            TextBox4b.Focus()
            focuscounter = 1

        End If
        If TextBox4b.Focused And focuscounter = 0 Then
            TextBox5.Focus()
            focuscounter = 1

        End If
        If TextBox5.Focused And focuscounter = 0 Then
            TextBox6.Focus()
            focuscounter = 1

        End If
        If TextBox6.Focused And focuscounter = 0 Then
            TextBox7b.Focus()
            focuscounter = 1

        End If
        If TextBox7b.Focused And focuscounter = 0 Then
            TextBox8.Focus()
            focuscounter = 1

        End If
        If TextBox8.Focused And focuscounter = 0 Then
            TextBox9.Focus()
            focuscounter = 1

        End If
        ' The last box wraps to the first, so repeated presses cycle through all nine.
        If TextBox9.Focused And focuscounter = 0 Then
            TextBox1.Focus()
            focuscounter = 1

        End If
    End Sub

    ''' <summary>
    ''' Save key. Writes the three rows of boxes as three table rows, then asks whether more sets
    ''' follow; either answer clears the sheet.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        ' Runs only when no save is under way; every exit path below puts savecounter back to 0.
        If savecounter = 0 Then
            savecounter = 1
            Dim userResponse As MsgBoxResult

            ' An empty box is saved as 0 so that every box converts to an Integer below; assigning
            ' the number 0 sets the text "0", which stays visible if the insert fails.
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
            ' Reread all nine boxes so the fields match the text, including boxes just set to "0".
            textbox1Value = TextBox1.Text
            textbox2Value = TextBox2.Text
            textbox3Value = TextBox3.Text
            textbox4bValue = TextBox4b.Text
            textbox5Value = TextBox5.Text
            textbox6Value = TextBox6.Text
            textbox7bValue = TextBox7b.Text
            textbox8Value = TextBox8.Text
            textbox9Value = TextBox9.Text
            ' Boxes 1, 2, 3 become set 1's set number, weight and reps, boxes 4b, 5, 6 set 2's,
            ' and boxes 7b, 8, 9 set 3's.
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

            ' Date.Today has no time part, so every save on the same day carries the same date
            ' value. Within a day, recall orders sets by exercise_id, newest save first.
            workout_date = Date.Today


            ' Written into every row. autofill filters on the same exercise text, so the two
            ' strings must stay identical for saved rows to be read back.
            user_name = "xxx"
            thisexercise = "Dumbbell Stiff-Legged Deadlifts"


            ' Declared outside Try so the Finally block can reach it.
            Dim pwwconnection As SqlCeConnection = Nothing
            Try
                ' The same database file that autofill reads.
                pwwconnection = New SqlCeConnection("Data Source =" & "\My Documents\pww_dbase.sdf")
                Dim setcommand1 As SqlCeCommand = pwwconnection.CreateCommand
                Dim setcommand2 As SqlCeCommand = pwwconnection.CreateCommand
                Dim setcommand3 As SqlCeCommand = pwwconnection.CreateCommand
                ' Values are bound in the order the parameters are added: user_name, date,
                ' exercise, set_number, weight, reps, matching the column list. The user name
                ' parameter is NChar of 30 and the exercise NChar of 35.
                setcommand1.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                setcommand1.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                setcommand1.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                setcommand1.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                setcommand1.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                setcommand1.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                setcommand1.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                setcommand1.Parameters.Item("user_name").Value = user_name
                setcommand1.Parameters.Item("date").Value = workout_date
                setcommand1.Parameters.Item("exercise").Value = thisexercise
                setcommand1.Parameters.Item("set_number").Value = exSet1
                setcommand1.Parameters.Item("weight").Value = exWeight1
                setcommand1.Parameters.Item("reps").Value = exReps1
                ' The connection opens only after the first command is built, and all three
                ' inserts share it. They run without a transaction, so if the second or third
                ' fails, the rows written before it stay in the table.
                pwwconnection.Open()
                setcommand1.ExecuteNonQuery()
                ' Second row of boxes, built the same way as the first.
                setcommand2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                setcommand2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                setcommand2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                setcommand2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                setcommand2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                setcommand2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                setcommand2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                setcommand2.Parameters.Item("user_name").Value = user_name
                setcommand2.Parameters.Item("date").Value = workout_date
                setcommand2.Parameters.Item("exercise").Value = thisexercise
                setcommand2.Parameters.Item("set_number").Value = exSet2
                setcommand2.Parameters.Item("weight").Value = exWeight2
                setcommand2.Parameters.Item("reps").Value = exReps2
                setcommand2.ExecuteNonQuery()
                ' Third row of boxes; with it, each successful save adds exactly three rows, blank
                ' sets included as (0, 0, 0).
                setcommand3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                setcommand3.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                setcommand3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                setcommand3.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                setcommand3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                setcommand3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                setcommand3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                setcommand3.Parameters.Item("user_name").Value = user_name
                setcommand3.Parameters.Item("date").Value = workout_date
                setcommand3.Parameters.Item("exercise").Value = thisexercise
                setcommand3.Parameters.Item("set_number").Value = exSet3
                setcommand3.Parameters.Item("weight").Value = exWeight3
                setcommand3.Parameters.Item("reps").Value = exReps3
                setcommand3.ExecuteNonQuery()


            Catch ex As SqlCeException
                ' Shows the database error text. savecounter goes back to 0 so the key works
                ' again, and Exit Sub skips the prompt and leaves the boxes unchanged; the Finally
                ' block still runs first.
                MsgBox("Your " & thisexercise & " sets could not be saved. " & ex.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                savecounter = 0
                Exit Sub
            Finally
                'close if already open.
                If pwwconnection.State = ConnectionState.Open Then
                    pwwconnection.Close()
                End If
            End Try
            ' Yes keeps the sheet open and focuses TextBox1 for the next sets. No clears it too
            ' but hides the form instead of closing it, so this instance and its fields remain.
            userResponse = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")
            If userResponse = MsgBoxResult.Yes Then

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
                ' Unchecking a checked box raises CheckStateChanged, whose clearing branch empties
                ' the boxes again and sets checkboxcounter back to 0, keeping the counter in step.
                ' If the box was already unchecked, no event fires and the counter is already 0.
                CheckBox1.CheckState = CheckState.Unchecked
                TextBox1.Focus()
            End If
            If userResponse = MsgBoxResult.No Then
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
            ' Reached after either answer; reopens the save key.
            savecounter = 0
        End If
    End Sub

    ''' <summary>
    ''' Alternates on each change: with checkboxcounter at 0 it fills the boxes from the last save,
    ''' otherwise it clears them and focuses TextBox1. The counter, not CheckState, picks the
    ''' branch, so they agree only while every change passes through here, including the uncheck
    ''' done after a save.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        If checkboxcounter = 0 Then
            autofill()
            ' Next change takes the clearing branch.
            checkboxcounter = checkboxcounter + 1
        Else
            ' Clears the boxes and their Integer fields; SET1 to REPS3 keep what autofill read
            ' until its next run resets them.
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
    ''' Fills the nine boxes from the three lines of the last save stored for this exercise.
    ''' Only exercise is filtered, so rows under every user name are matched.
    ''' </summary>
    Public Sub autofill()
        ' setcount is one more than the number of rows read from the newest day. It picks the slot
        ' for each row, and if it is still 1 after the loop, no row was found.
        Dim setcount As Integer = 1
        Dim lastdate As Date
        ' Same exercise text the save key writes.
        thisexercise = "Dumbbell Stiff-Legged Deadlifts"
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
        ' Opened without a Try, so a failure to open or read raises out of autofill into the check
        ' box handler.
        Dim db As SqlCeConnection = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        db.Open()
        ' Rows come newest date first, then newest row first, and only the first three of the
        ' newest day are used: the last save, its third line first. If it has fewer than three
        ' rows, the rest stay blank. A row saved blank, (0, 0, 0), is read too, so a day saved as
        ' (1, 20, 10) plus two blank rows reads back as (1, 20, 10) in slot one.
        Dim sqlSTRING As String = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        sqlSTRING = sqlSTRING & "(exercise = ?"
        sqlSTRING = sqlSTRING & ")  ORDER BY date DESC,exercise_id DESC"
        Dim sqlCOMMAND As New SqlCeCommand(sqlSTRING, db)
        sqlCOMMAND.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35)).Value = thisexercise
        ' The exercise name is passed as a parameter, not pasted into the SQL text.
        Dim sqlREADER As SqlCeDataReader = sqlCOMMAND.ExecuteReader
        While sqlREADER.Read() = True
            ' SET1 through REPS3 are fields and are reset to 0 at the start of this method, so a
            ' slot that gets no row this time is blank.
            If setcount = 1 Then lastdate = CDate(sqlREADER("date"))
            ' When a row from an older date appears, the loop ends. Rows past the third of the
            ' newest day are still read but set no slot: a day with two saves has six rows, the
            ' first three fill the slots and the other three only raise setcount to 7.
            If CDate(sqlREADER("date")) <> lastdate Then Exit While
            ' The first row read goes to slot 3 and the third to slot 1, so sets typed as rows 1,
            ' 2, 3 come back in the same rows of boxes.
            If setcount = 3 Then
                SET1 = sqlREADER("set_number")
                WEIGHT1 = sqlREADER("weight")
                REPS1 = sqlREADER("reps")
            ElseIf setcount = 2 Then
                SET2 = sqlREADER("set_number")
                WEIGHT2 = sqlREADER("weight")
                REPS2 = sqlREADER("reps")
            ElseIf setcount = 1 Then
                SET3 = sqlREADER("set_number")
                WEIGHT3 = sqlREADER("weight")
                REPS3 = sqlREADER("reps")
            End If
            setcount = setcount + 1
        End While
        sqlREADER.Close()
        db.Close()
        ' The message appears only when no row was read. The boxes are still filled afterwards.
        If setcount = 1 Then
            ' Shown when the table has no row for this exercise; the boxes are then filled from
            ' the zeroed slots, so all nine end empty.
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
        End If
        ' Each slot is written as text and a 0 turned back into an empty box, so unfilled slots
        ' and zeros saved from empty boxes both show blank: a slot of (2, 0, 8) shows "2", an
        ' empty box, then "8".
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
