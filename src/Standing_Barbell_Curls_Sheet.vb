' Records three sets of standing barbell curls on a tap-driven sheet of nine text boxes, arranged
' as three rows of set number, weight and reps. Picture boxes act as keys: ten append a digit to
' whichever box has focus, one empties boxes, one moves focus to the next box, and one saves.
' Saving turns the boxes into integers and inserts one row per set into the workout_ppc table of a
' SQL Server Compact database. The check box alternates between filling the sheet from the newest
' saved rows for this exercise and emptying it. The handlers share the per-box integer fields and
' three small counters that remember the last clear, a running save and the check box phase.
Imports Microsoft.VisualBasic
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Data.Sql
Imports System.Data.SqlServerCe
Imports System.Data.SqlClient
Imports System

''' <summary>
''' Row 1 of the sheet is TextBox1, TextBox2 and TextBox3 (set, weight, reps), row 2 is TextBox4b,
''' TextBox5 and TextBox6, and row 3 is TextBox7b, TextBox8 and TextBox9; every handler below keeps
''' to this mapping.
''' </summary>
Public Class Standing_Barbell_Curls_Sheet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Integer copies of the nine boxes, kept in step whenever a handler changes a box; the save
    ''' handler parses the boxes again before using them, so these copies never feed the database on
    ''' their own.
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
    ''' Set to 1 only after the clear key has emptied the focused box; a second clear tap while it
    ''' is still 1 empties all nine boxes. Digit taps and any box gaining focus put it back to 0.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' Set to 1 while a save runs, so the save handler ignores a further tap until it finishes or
    ''' fails.
    ''' </summary>
    Dim savecounter As Integer = 0
    ''' <summary>
    ''' The name, date and exercise written into every inserted row; one value of each is shared by
    ''' all three rows of a save.
    ''' </summary>
    Dim user_name As String
    Dim workout_date As Date
    Dim thisexercise As String
    ''' <summary>
    ''' The set, weight and reps of the three rows being saved, copied from the parsed boxes just
    ''' before the inserts.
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
    ''' Phase of the check box: 0 means the next state change fills the sheet from the database, 1
    ''' means the next change empties it. Each change flips it.
    ''' </summary>
    Dim checkboxcounter As Integer = 0
    ''' <summary>
    ''' Values read by autofill. Each call resets them to 0 before reading.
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

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Starts a message loop with a new sheet as its main form, so this form can also run on its
    ''' own.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New Standing_Barbell_Curls_Sheet)
    End Sub

    'Return to the WorkoutWizard.vb

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        ' Whether or not a wizard form is already stored in formTracker, a fresh instance replaces
        ' it and is shown; this sheet stays open behind it.
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        Else
            ' The stored wizard is closed before its reference is overwritten, so at most one
            ' wizard held by formTracker is open at a time.
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        End If

        formTracker.frmWorkoutWizard.Show()

    End Sub

    ''' <summary>
    ''' Puts focus in the first box so the first digit tapped lands in the set number of row 1.
    ''' </summary>
    Private Sub Standing_Barbell_Curls_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Focus()
    End Sub
    ''' <summary>
    ''' Digit key 1. Appends "1" to whichever box has focus, limits the value to 10000, and
    ''' refreshes that box's integer copy. The same steps are repeated for each of the nine boxes;
    ''' only one box can hold focus, so at most one block applies, and with no box focused a tap
    ''' does nothing.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

        ' A digit tap ends a pending double clear, so a later clear tap empties only the focused
        ' box again.
        clrcounter = 0

        ' The box must keep focus while the picture is tapped; the digit goes only to the box that
        ' reports Focused.
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "1"
            ' The text is compared as a number. For example, "1000" plus "1" gives "10001", which
            ' is above 10000, so the box restarts at "1"; "999" plus "1" gives "9991" and stays.
            ' The largest value a box can keep is 10000.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If
            ' After the limit check the text holds only digits and at most 10000, so CInt cannot
            ' overflow here.
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then

            TextBox2.Text = TextBox2.Text + "1"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "1"
            End If
            textbox2Value = CInt(TextBox2.Text)

        End If

        If TextBox3.Focused = True Then

            TextBox3.Text = TextBox3.Text + "1"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "1"
            End If
            textbox3Value = CInt(TextBox3.Text)

        End If

        If TextBox4b.Focused = True Then

            TextBox4b.Text = TextBox4b.Text + "1"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "1"
            End If
            textbox4bValue = CInt(TextBox4b.Text)

        End If

        If TextBox5.Focused = True Then

            TextBox5.Text = TextBox5.Text + "1"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "1"
            End If
            textbox5Value = CInt(TextBox5.Text)

        End If

        If TextBox6.Focused = True Then

            TextBox6.Text = TextBox6.Text + "1"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "1"
            End If
            textbox6Value = CInt(TextBox6.Text)

        End If

        If TextBox7b.Focused = True Then

            TextBox7b.Text = TextBox7b.Text + "1"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "1"
            End If
            textbox7bValue = CInt(TextBox7b.Text)

        End If
        If TextBox8.Focused = True Then

            TextBox8.Text = TextBox8.Text + "1"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "1"
            End If
            textbox8Value = CInt(TextBox8.Text)

        End If

        If TextBox9.Focused = True Then

            TextBox9.Text = TextBox9.Text + "1"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "1"
            End If
            textbox9Value = CInt(TextBox9.Text)

        End If
    End Sub

    ''' <summary>
    ''' Digit key 2, with the same steps as key 1. For example, "5000" plus "2" gives "50002", which
    ''' is over 10000, so the box becomes "2"; "100" plus "2" gives "1002" and stays.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click

        clrcounter = 0

        If TextBox1.Focused = True Then

            TextBox1.Text = TextBox1.Text + "2"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "2"
            End If
            textbox1Value = CInt(TextBox1.Text)

        End If

        If TextBox2.Focused = True Then

            TextBox2.Text = TextBox2.Text + "2"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "2"
            End If
            textbox2Value = CInt(TextBox2.Text)

        End If

        If TextBox3.Focused = True Then

            TextBox3.Text = TextBox3.Text + "2"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "2"
            End If
            textbox3Value = CInt(TextBox3.Text)

        End If

        If TextBox4b.Focused = True Then

            TextBox4b.Text = TextBox4b.Text + "2"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "2"
            End If
            textbox4bValue = CInt(TextBox4b.Text)

        End If

        If TextBox5.Focused = True Then

            TextBox5.Text = TextBox5.Text + "2"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "2"
            End If
            textbox5Value = CInt(TextBox5.Text)

        End If

        If TextBox6.Focused = True Then

            TextBox6.Text = TextBox6.Text + "2"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "2"
            End If
            textbox6Value = CInt(TextBox6.Text)

        End If

        If TextBox7b.Focused = True Then

            TextBox7b.Text = TextBox7b.Text + "2"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "2"
            End If
            textbox7bValue = CInt(TextBox7b.Text)

        End If
        If TextBox8.Focused = True Then

            TextBox8.Text = TextBox8.Text + "2"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "2"
            End If
            textbox8Value = CInt(TextBox8.Text)

        End If

        If TextBox9.Focused = True Then

            TextBox9.Text = TextBox9.Text + "2"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "2"
            End If
            textbox9Value = CInt(TextBox9.Text)

        End If
    End Sub

    ''' <summary>
    ''' Digit key 3, with the same append, limit and copy steps as key 1. For example, an empty box
    ''' becomes "3", and "3" then becomes "33".
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click

        clrcounter = 0

        If TextBox1.Focused = True Then

            TextBox1.Text = TextBox1.Text + "3"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "3"
            End If
            textbox1Value = CInt(TextBox1.Text)

        End If

        If TextBox2.Focused = True Then

            TextBox2.Text = TextBox2.Text + "3"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "3"
            End If
            textbox2Value = CInt(TextBox2.Text)

        End If

        If TextBox3.Focused = True Then

            TextBox3.Text = TextBox3.Text + "3"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "3"
            End If
            textbox3Value = CInt(TextBox3.Text)

        End If

        If TextBox4b.Focused = True Then

            TextBox4b.Text = TextBox4b.Text + "3"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "3"
            End If
            textbox4bValue = CInt(TextBox4b.Text)

        End If

        If TextBox5.Focused = True Then

            TextBox5.Text = TextBox5.Text + "3"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "3"
            End If
            textbox5Value = CInt(TextBox5.Text)

        End If

        If TextBox6.Focused = True Then

            TextBox6.Text = TextBox6.Text + "3"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "3"
            End If
            textbox6Value = CInt(TextBox6.Text)

        End If

        If TextBox7b.Focused = True Then

            TextBox7b.Text = TextBox7b.Text + "3"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "3"
            End If
            textbox7bValue = CInt(TextBox7b.Text)

        End If
        If TextBox8.Focused = True Then

            TextBox8.Text = TextBox8.Text + "3"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "3"
            End If
            textbox8Value = CInt(TextBox8.Text)

        End If

        If TextBox9.Focused = True Then

            TextBox9.Text = TextBox9.Text + "3"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "3"
            End If
            textbox9Value = CInt(TextBox9.Text)

        End If
    End Sub

    ''' <summary>
    ''' Digit key 4, with the same steps as key 1. For example, "2000" plus "4" gives "20004", above
    ''' 10000, so the box restarts at "4".
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.Click

        clrcounter = 0

        If TextBox1.Focused = True Then

            TextBox1.Text = TextBox1.Text + "4"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "4"
            End If
            textbox1Value = CInt(TextBox1.Text)

        End If

        If TextBox2.Focused = True Then

            TextBox2.Text = TextBox2.Text + "4"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "4"
            End If
            textbox2Value = CInt(TextBox2.Text)

        End If

        If TextBox3.Focused = True Then

            TextBox3.Text = TextBox3.Text + "4"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "4"
            End If
            textbox3Value = CInt(TextBox3.Text)

        End If

        If TextBox4b.Focused = True Then

            TextBox4b.Text = TextBox4b.Text + "4"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "4"
            End If
            textbox4bValue = CInt(TextBox4b.Text)

        End If

        If TextBox5.Focused = True Then

            TextBox5.Text = TextBox5.Text + "4"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "4"
            End If
            textbox5Value = CInt(TextBox5.Text)

        End If

        If TextBox6.Focused = True Then

            TextBox6.Text = TextBox6.Text + "4"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "4"
            End If
            textbox6Value = CInt(TextBox6.Text)

        End If

        If TextBox7b.Focused = True Then

            TextBox7b.Text = TextBox7b.Text + "4"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "4"
            End If
            textbox7bValue = CInt(TextBox7b.Text)

        End If
        If TextBox8.Focused = True Then

            TextBox8.Text = TextBox8.Text + "4"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "4"
            End If
            textbox8Value = CInt(TextBox8.Text)

        End If

        If TextBox9.Focused = True Then

            TextBox9.Text = TextBox9.Text + "4"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "4"
            End If
            textbox9Value = CInt(TextBox9.Text)

        End If
    End Sub

    ''' <summary>
    ''' Digit key 5, with the same steps as key 1. Leading zeros are kept in the text: "0" plus "5"
    ''' shows "05", while CInt stores 5 in the integer copy.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.Click

        clrcounter = 0

        If TextBox1.Focused = True Then

            TextBox1.Text = TextBox1.Text + "5"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "5"
            End If
            textbox1Value = CInt(TextBox1.Text)

        End If

        If TextBox2.Focused = True Then

            TextBox2.Text = TextBox2.Text + "5"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "5"
            End If
            textbox2Value = CInt(TextBox2.Text)

        End If

        If TextBox3.Focused = True Then

            TextBox3.Text = TextBox3.Text + "5"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "5"
            End If
            textbox3Value = CInt(TextBox3.Text)

        End If

        If TextBox4b.Focused = True Then

            TextBox4b.Text = TextBox4b.Text + "5"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "5"
            End If
            textbox4bValue = CInt(TextBox4b.Text)

        End If

        If TextBox5.Focused = True Then

            TextBox5.Text = TextBox5.Text + "5"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "5"
            End If
            textbox5Value = CInt(TextBox5.Text)

        End If

        If TextBox6.Focused = True Then

            TextBox6.Text = TextBox6.Text + "5"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "5"
            End If
            textbox6Value = CInt(TextBox6.Text)

        End If

        If TextBox7b.Focused = True Then

            TextBox7b.Text = TextBox7b.Text + "5"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "5"
            End If
            textbox7bValue = CInt(TextBox7b.Text)

        End If
        If TextBox8.Focused = True Then

            TextBox8.Text = TextBox8.Text + "5"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "5"
            End If
            textbox8Value = CInt(TextBox8.Text)

        End If

        If TextBox9.Focused = True Then

            TextBox9.Text = TextBox9.Text + "5"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "5"
            End If
            textbox9Value = CInt(TextBox9.Text)

        End If
    End Sub
    ''' <summary>
    ''' Digit key 6, with the same steps as key 1. For example, "1234" plus "6" gives "12346", which
    ''' is over the limit, so the box shows "6".
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.Click

        clrcounter = 0

        If TextBox1.Focused = True Then

            TextBox1.Text = TextBox1.Text + "6"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "6"
            End If
            textbox1Value = CInt(TextBox1.Text)

        End If

        If TextBox2.Focused = True Then

            TextBox2.Text = TextBox2.Text + "6"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "6"
            End If
            textbox2Value = CInt(TextBox2.Text)

        End If

        If TextBox3.Focused = True Then

            TextBox3.Text = TextBox3.Text + "6"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "6"
            End If
            textbox3Value = CInt(TextBox3.Text)

        End If

        If TextBox4b.Focused = True Then

            TextBox4b.Text = TextBox4b.Text + "6"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "6"
            End If
            textbox4bValue = CInt(TextBox4b.Text)

        End If

        If TextBox5.Focused = True Then

            TextBox5.Text = TextBox5.Text + "6"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "6"
            End If
            textbox5Value = CInt(TextBox5.Text)

        End If

        If TextBox6.Focused = True Then

            TextBox6.Text = TextBox6.Text + "6"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "6"
            End If
            textbox6Value = CInt(TextBox6.Text)

        End If

        If TextBox7b.Focused = True Then

            TextBox7b.Text = TextBox7b.Text + "6"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "6"
            End If
            textbox7bValue = CInt(TextBox7b.Text)

        End If
        If TextBox8.Focused = True Then

            TextBox8.Text = TextBox8.Text + "6"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "6"
            End If
            textbox8Value = CInt(TextBox8.Text)

        End If

        If TextBox9.Focused = True Then

            TextBox9.Text = TextBox9.Text + "6"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "6"
            End If
            textbox9Value = CInt(TextBox9.Text)

        End If
    End Sub
    ''' <summary>
    ''' Digit key 7, with the same steps as key 1. For example, "99" plus "7" gives "997", which is
    ''' within the limit and kept.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox7.Click

        clrcounter = 0

        If TextBox1.Focused = True Then

            TextBox1.Text = TextBox1.Text + "7"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "7"
            End If
            textbox1Value = CInt(TextBox1.Text)

        End If

        If TextBox2.Focused = True Then

            TextBox2.Text = TextBox2.Text + "7"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "7"
            End If
            textbox2Value = CInt(TextBox2.Text)

        End If

        If TextBox3.Focused = True Then

            TextBox3.Text = TextBox3.Text + "7"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "7"
            End If
            textbox3Value = CInt(TextBox3.Text)

        End If

        If TextBox4b.Focused = True Then

            TextBox4b.Text = TextBox4b.Text + "7"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "7"
            End If
            textbox4bValue = CInt(TextBox4b.Text)

        End If

        If TextBox5.Focused = True Then

            TextBox5.Text = TextBox5.Text + "7"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "7"
            End If
            textbox5Value = CInt(TextBox5.Text)

        End If

        If TextBox6.Focused = True Then

            TextBox6.Text = TextBox6.Text + "7"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "7"
            End If
            textbox6Value = CInt(TextBox6.Text)

        End If

        If TextBox7b.Focused = True Then

            TextBox7b.Text = TextBox7b.Text + "7"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "7"
            End If
            textbox7bValue = CInt(TextBox7b.Text)

        End If
        If TextBox8.Focused = True Then

            TextBox8.Text = TextBox8.Text + "7"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "7"
            End If
            textbox8Value = CInt(TextBox8.Text)

        End If

        If TextBox9.Focused = True Then

            TextBox9.Text = TextBox9.Text + "7"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "7"
            End If
            textbox9Value = CInt(TextBox9.Text)

        End If
    End Sub
    ''' <summary>
    ''' Digit key 8, with the same steps as key 1. For example, "9999" plus "8" gives "99998", so
    ''' the box restarts at "8".
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox8.Click

        clrcounter = 0

        If TextBox1.Focused = True Then

            TextBox1.Text = TextBox1.Text + "8"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "8"
            End If
            textbox1Value = CInt(TextBox1.Text)

        End If

        If TextBox2.Focused = True Then

            TextBox2.Text = TextBox2.Text + "8"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "8"
            End If
            textbox2Value = CInt(TextBox2.Text)

        End If

        If TextBox3.Focused = True Then

            TextBox3.Text = TextBox3.Text + "8"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "8"
            End If
            textbox3Value = CInt(TextBox3.Text)

        End If

        If TextBox4b.Focused = True Then

            TextBox4b.Text = TextBox4b.Text + "8"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "8"
            End If
            textbox4bValue = CInt(TextBox4b.Text)

        End If

        If TextBox5.Focused = True Then

            TextBox5.Text = TextBox5.Text + "8"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "8"
            End If
            textbox5Value = CInt(TextBox5.Text)

        End If

        If TextBox6.Focused = True Then

            TextBox6.Text = TextBox6.Text + "8"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "8"
            End If
            textbox6Value = CInt(TextBox6.Text)

        End If

        If TextBox7b.Focused = True Then

            TextBox7b.Text = TextBox7b.Text + "8"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "8"
            End If
            textbox7bValue = CInt(TextBox7b.Text)

        End If
        If TextBox8.Focused = True Then

            TextBox8.Text = TextBox8.Text + "8"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "8"
            End If
            textbox8Value = CInt(TextBox8.Text)

        End If

        If TextBox9.Focused = True Then

            TextBox9.Text = TextBox9.Text + "8"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "8"
            End If
            textbox9Value = CInt(TextBox9.Text)

        End If
    End Sub
    ''' <summary>
    ''' Digit key 9, with the same steps as key 1. For example, "1" plus "9" gives "19".
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox9.Click

        clrcounter = 0

        If TextBox1.Focused = True Then

            TextBox1.Text = TextBox1.Text + "9"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "9"
            End If
            textbox1Value = CInt(TextBox1.Text)

        End If

        If TextBox2.Focused = True Then

            TextBox2.Text = TextBox2.Text + "9"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "9"
            End If
            textbox2Value = CInt(TextBox2.Text)

        End If

        If TextBox3.Focused = True Then

            TextBox3.Text = TextBox3.Text + "9"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "9"
            End If
            textbox3Value = CInt(TextBox3.Text)

        End If

        If TextBox4b.Focused = True Then

            TextBox4b.Text = TextBox4b.Text + "9"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "9"
            End If
            textbox4bValue = CInt(TextBox4b.Text)

        End If

        If TextBox5.Focused = True Then

            TextBox5.Text = TextBox5.Text + "9"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "9"
            End If
            textbox5Value = CInt(TextBox5.Text)

        End If

        If TextBox6.Focused = True Then

            TextBox6.Text = TextBox6.Text + "9"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "9"
            End If
            textbox6Value = CInt(TextBox6.Text)

        End If

        If TextBox7b.Focused = True Then

            TextBox7b.Text = TextBox7b.Text + "9"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "9"
            End If
            textbox7bValue = CInt(TextBox7b.Text)

        End If
        If TextBox8.Focused = True Then

            TextBox8.Text = TextBox8.Text + "9"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "9"
            End If
            textbox8Value = CInt(TextBox8.Text)

        End If

        If TextBox9.Focused = True Then

            TextBox9.Text = TextBox9.Text + "9"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "9"
            End If
            textbox9Value = CInt(TextBox9.Text)

        End If
    End Sub
    ''' <summary>
    ''' Digit key 0, with the same steps as key 1, except that an overflow leaves the box at "0".
    ''' For example, "1000" plus "0" gives exactly 10000 and is kept, while "10000" plus "0" gives
    ''' "100000" and the box becomes "0".
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox10.Click


        clrcounter = 0

        If TextBox1.Focused = True Then

            TextBox1.Text = TextBox1.Text + "0"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "0"
            End If
            textbox1Value = CInt(TextBox1.Text)

        End If

        If TextBox2.Focused = True Then

            TextBox2.Text = TextBox2.Text + "0"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "0"
            End If
            textbox2Value = CInt(TextBox2.Text)

        End If

        If TextBox3.Focused = True Then

            TextBox3.Text = TextBox3.Text + "0"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "0"
            End If
            textbox3Value = CInt(TextBox3.Text)

        End If

        If TextBox4b.Focused = True Then

            TextBox4b.Text = TextBox4b.Text + "0"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "0"
            End If
            textbox4bValue = CInt(TextBox4b.Text)

        End If

        If TextBox5.Focused = True Then

            TextBox5.Text = TextBox5.Text + "0"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "0"
            End If
            textbox5Value = CInt(TextBox5.Text)

        End If

        If TextBox6.Focused = True Then

            TextBox6.Text = TextBox6.Text + "0"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "0"
            End If
            textbox6Value = CInt(TextBox6.Text)

        End If

        If TextBox7b.Focused = True Then

            TextBox7b.Text = TextBox7b.Text + "0"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "0"
            End If
            textbox7bValue = CInt(TextBox7b.Text)

        End If
        If TextBox8.Focused = True Then

            TextBox8.Text = TextBox8.Text + "0"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "0"
            End If
            textbox8Value = CInt(TextBox8.Text)

        End If

        If TextBox9.Focused = True Then

            TextBox9.Text = TextBox9.Text + "0"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "0"
            End If
            textbox9Value = CInt(TextBox9.Text)

        End If
    End Sub
    ''' <summary>
    ''' Clear key. The first tap empties only the focused box and marks clrcounter; a second tap
    ''' with no digit or focus change in between empties all nine boxes and returns focus to the
    ''' first box.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox12.Click

        ' This check runs before the per-box checks below, so it sees the mark left by the
        ' previous tap, not by this one.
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
            ' Moving focus here may raise the first box's GotFocus handler, which zeroes
            ' clrcounter; if the first box then reports Focused, the check below empties it again
            ' and sets the mark back to 1.
            TextBox1.Focus()

        End If

        ' First tap: only the focused box is emptied, and the mark tells the next tap to empty
        ' them all.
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
    ''' Each GotFocus handler ends a pending double clear, so after moving to another box the clear
    ''' key again empties only one box first.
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
    ''' Next key. Moves focus through the boxes row by row, 1, 2, 3, 4b, 5, 6, 7b, 8, 9, and wraps
    ''' from the last box back to the first.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox11.Click

        ' Once a box is focused, the next check would see the newly focused box and move on again;
        ' the flag lets only the first match act, so one tap advances exactly one box.
        Dim ok As Integer = 0

        If TextBox1.Focused = True And ok = 0 Then
            TextBox2.Focus()
            ok = 1
        End If

        If TextBox2.Focused = True And ok = 0 Then
            TextBox3.Focus()
            ok = 1
        End If

        If TextBox3.Focused = True And ok = 0 Then
            TextBox4b.Focus()
            ok = 1
        End If

        If TextBox4b.Focused = True And ok = 0 Then
            TextBox5.Focus()
            ok = 1
        End If

        If TextBox5.Focused = True And ok = 0 Then
            TextBox6.Focus()
            ok = 1
        End If

        If TextBox6.Focused = True And ok = 0 Then
            TextBox7b.Focus()
            ok = 1
        End If

        If TextBox7b.Focused = True And ok = 0 Then
            TextBox8.Focus()
            ok = 1
        End If

        If TextBox8.Focused = True And ok = 0 Then
            TextBox9.Focus()
            ok = 1
        End If

        ' From the reps of row 3, focus wraps to the set number of row 1.
        If TextBox9.Focused = True And ok = 0 Then
            TextBox1.Focus()
            ok = 1
        End If

    End Sub
    ''' <summary>
    ''' Save key. Fills empty boxes with 0, parses all nine boxes, inserts three rows (one per set)
    ''' for today's date, then asks whether more sets follow and either empties the sheet for more
    ''' input or hides the form.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox13.Click

        ' Re-entry guard: a tap that arrives while a save is running does nothing.
        If savecounter = 0 Then

            savecounter = 1

            ' An empty box is stored as the integer 0, which shows as "0", so every box parses and
            ' an unused row is saved as (0,0,0).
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

            ' The boxes are parsed again here, so any text in them, including what autofill put
            ' there, is what gets saved.
            textbox1Value = CInt(TextBox1.Text)
            textbox2Value = CInt(TextBox2.Text)
            textbox3Value = CInt(TextBox3.Text)
            textbox4bValue = CInt(TextBox4b.Text)
            textbox5Value = CInt(TextBox5.Text)
            textbox6Value = CInt(TextBox6.Text)
            textbox7bValue = CInt(TextBox7b.Text)
            textbox8Value = CInt(TextBox8.Text)
            textbox9Value = CInt(TextBox9.Text)

            ' Row 1 of the sheet becomes set 1 of the save, and rows 2 and 3 follow in order; the
            ' inserts below read only these fields.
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

            ''''''''''' Send to Db'''''''''''''''

            workout_date = Date.Today()
            user_name = "xxx"
            ' workout_date, set just above from Date.Today, carries no time, so every save made on
            ' the same day stores the same date; autofill relies on this to group the rows of a
            ' day. The exercise text must match the string autofill filters on.
            thisexercise = "Standing Barbell Curls"

            Dim cn As SqlCeConnection = Nothing

            ' Holds the Yes or No answer to the question asked after a successful save.
            Dim m As MsgBoxResult

            Try

                cn = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
                Dim cmd1 As SqlCeCommand = cn.CreateCommand()
                Dim cmd2 As SqlCeCommand = cn.CreateCommand()
                Dim cmd3 As SqlCeCommand = cn.CreateCommand()

                'Write the new data to the table

                cmd1.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"

                ' The "?" markers are bound by position, so the parameters must be added in the
                ' same order as the column list; the names only serve to set the values below. The
                ' text columns take up to 30 and 35 characters.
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

                ' The connection is opened once, after the first command is prepared, and all
                ' three inserts run on it.
                cn.Open()
                ' Set 1 is inserted first and set 3 last, which is why autofill, reading newest
                ' first, meets the third row before the others.
                cmd1.ExecuteNonQuery()

                ' Same statement and parameter order as the first insert, carrying row 2 of the
                ' sheet.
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

                ' Runs on the connection opened for the first insert.
                cmd2.ExecuteNonQuery()

                ' Same statement and parameter order again, carrying row 3 of the sheet.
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

            Catch c As SqlCeException
                ' The guard is cleared so the user can tap save again; Exit Sub still runs the
                ' Finally block, and rows inserted before the error stay in the table because no
                ' transaction wraps the three inserts.
                MsgBox("Your " & thisexercise & " sets could not be saved. " & c.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                savecounter = 0
                Exit Sub
            Finally
                ' Closes the connection on success and on failure, whenever it reached the open
                ' state.
                If cn.State = ConnectionState.Open Then
                    cn.Close()
                End If
            End Try

            ' Reached only after all three inserts succeed.
            m = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")

            ' Yes: the sheet is emptied and focus returns to the first box, ready for the next
            ' three sets.
            If m = MsgBoxResult.Yes Then       'Loop back for more sets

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

                ' If the box was checked, this change raises CheckStateChanged, whose emptying
                ' branch runs and puts checkboxcounter back to 0; if it was already unchecked, no
                ' event is raised.
                CheckBox1.CheckState = CheckState.Unchecked
                TextBox1.Focus()

            End If

            ' No: the sheet is emptied the same way and the form is hidden.
            If m = MsgBoxResult.No Then       'Return to work out wizard screen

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
                ' Hiding rather than closing keeps this form object and its fields alive, so it
                ' can be shown again.
                Me.Hide()

            End If
            ' Reached after either answer, so the next tap on the save key runs a new save.
            savecounter = 0

        End If
    End Sub
    ''' <summary>
    ''' Every state change flips between two actions, whichever way the box was changed: with
    ''' checkboxcounter at 0 the sheet is filled from the database, with 1 it is emptied and focus
    ''' returns to the first box.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged

        ' The counter is raised only after autofill returns, so an exception in autofill leaves
        ' the next change trying to fill again.
        If checkboxcounter = 0 Then
            autofill()
            checkboxcounter = checkboxcounter + 1
        Else

            ' Second change: every box and its integer copy are cleared, in the same way as after
            ' a save.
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
    ''' Loads up to three saved rows for this exercise into the boxes. SET1 to REPS3 are reset to 0
    ''' here; only the rows read overwrite them.
    ''' </summary>
    Public Sub autofill()
        ' Position in the result set, starting at 1 for the first row read; after the loop it is
        ' one more than the number of rows used, plus one for a row of an older date that ended
        ' the loop.
        Dim count_entries As Integer = 1
        ' The date of the first row read, that is the newest saved date for this exercise.
        Dim lastdate As Date

        ' This string must equal the one the save handler writes, since the query filters on it.
        thisexercise = "Standing Barbell Curls"

        ' The boxes are emptied first, so a query that returns no rows leaves the sheet blank.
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

        Dim cmd As SqlCeCommand
        Dim cn As SqlCeConnection
        Dim rdr As SqlCeDataReader

        ' Same database file as the save handler; the connection is opened here and closed after
        ' the reader.
        cn = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        cn.Open()

        ' The ORDER BY puts the newest date first and, within a date, the newest exercise_id
        ' first. Rows are chosen by exercise only, not by user name.
        Dim sqlCmd As String = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "

        ' The exercise is passed as a positional parameter and not built into the SQL text.
        sqlCmd = sqlCmd & ("(" & "exercise = ?")
        sqlCmd = sqlCmd & (") " & " ORDER BY date DESC,exercise_id DESC")

        cmd = New SqlCeCommand(sqlCmd, cn)
        cmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        cmd.Parameters("exercise").Value = thisexercise

        ' The reader returns rows in the order set by ORDER BY, newest first.
        rdr = cmd.ExecuteReader()

        ' Only the first three rows of the newest date, the last save, are kept, its third line
        ' first; later rows are read and ignored. Rows saved as (0,0,0) from empty boxes are read
        ' too. For example, a save of (1,50,10), (2,50,8) and (0,0,0) comes back as (0,0,0),
        ' (2,50,8), (1,50,10) and fills the sheet as (1,50,10), (2,50,8) and an empty third
        ' row.
        While rdr.Read()

            ' The first row fixes the date; the first row with a different date ends the loop, so
            ' only rows of the newest date are used.
            If count_entries = 1 Then
                lastdate = CDate(rdr("date"))
            ElseIf CDate(rdr("date")) <> lastdate Then
                Exit While
            End If
            ' Rows arrive newest first, so the first row read goes into row 3 of the sheet and the
            ' third into row 1. For example, if the newest date holds a single row (1,40,12), it
            ' fills the third row and the first two rows stay blank.
            If count_entries = 3 Then
                SET1 = CInt(rdr("set_number"))
                WEIGHT1 = CInt(rdr("weight"))
                REPS1 = CInt(rdr("reps"))

            ElseIf count_entries = 2 Then
                SET2 = CInt(rdr("set_number"))
                WEIGHT2 = CInt(rdr("weight"))
                REPS2 = CInt(rdr("reps"))
            ElseIf count_entries = 1 Then
                SET3 = CInt(rdr("set_number"))
                WEIGHT3 = CInt(rdr("weight"))
                REPS3 = CInt(rdr("reps"))
            End If

            count_entries = count_entries + 1

        End While

        ' Reader and connection are closed before the boxes are written, so the display steps
        ' below do not touch the database.
        rdr.Close()
        cn.Close()

        ' The message shows when the query returned no rows.
        If count_entries = 1 Then
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
        End If

        ' Assigning an integer writes its digits, and the comparison with 0 is numeric, so a zero
        ' value, whether read as 0 or never filled, shows as an empty box, matching how save turns
        ' empty boxes into 0.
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

        ' Row 2 of the sheet, shown the same way as row 1.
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

        ' Row 3 of the sheet, filled from the first row read.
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
