' Runs a one-screen log for a single exercise. Nine text boxes hold the set number, weight and
' reps for three sets. Ten digit images, a clear image and a next-box image fill them, and each of
' those handlers writes only to whichever box has focus. Saving first creates the SQL Server
' Compact file and its Workout_ppc table if the file is absent, then inserts three rows, first set
' to third, under today's date. Ticking the check box calls autofill, which reads this exercise's
' rows newest first and loads up to three rows of the latest date back into the boxes; unticking
' empties them. Two counters carry state between clicks: clrcounter arms a clear-all for a second
' clear press, and checkboxcounter records which way the next check-box change goes.
Imports System.Data
Imports System.Data.SqlServerCe
Imports System.IO

Public Class Dumbbell_Flyes_Sheet
    ''' <summary>
    ''' These fields mirror the nine boxes as integers. The save handler reads the boxes as three
    ''' sets: boxes 1, 2 and 3 are the set number, weight and reps of the first set; 4b, 5 and 6 the
    ''' second; 7b, 8 and 9 the third.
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
    ''' Holds 1 after a clear press has emptied the focused box, 0 otherwise. While it is 1, the
    ''' next clear press empties all nine boxes; any digit press or any box gaining focus sets it
    ''' back to 0.
    ''' </summary>
    Private clrcounter As Integer = 0
    ''' <summary>
    ''' Set to 1 while the save handler's body runs, and back to 0 when the body finishes or its
    ''' database step throws a SqlCeException. The body is skipped while it is 1.
    ''' </summary>
    Private savecounter As Integer = 0
    Dim user_name As String
    ''' <summary>
    ''' Set from Date.Today on each save and bound to the date parameter of all three inserts.
    ''' </summary>
    Dim workout_date As Date
    Dim thisexercise As String
    ''' <summary>
    ''' Copies of the box values that are bound to the set_number, weight and reps parameters. The
    ''' suffix is the set, 1 to 3, which is also the insert order.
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
    ''' 0 means the next check-box change runs autofill; 1 means it empties the boxes. It flips on
    ''' each change instead of reading the check state, so it only stays correct while every state
    ''' change goes through that handler.
    ''' </summary>
    Dim checkboxcounter As Integer = 0
    ''' <summary>
    ''' Slots filled by autofill. Slot 3 takes the newest row of the latest date, slot 2 the next,
    ''' and slot 1 the third, so each value lands back in the boxes it was saved from.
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
    Dim SET4 As Integer
    Dim WEIGHT4 As Integer
    Dim REPS4 As Integer

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Entry point when this form is the start object: runs a new sheet as the main form of the
    ''' application's message loop.
    ''' </summary>
    Shared Sub Main()
        System.Windows.Forms.Application.Run(New Dumbbell_Flyes_Sheet)
    End Sub

    ''' <summary>
    ''' Shows a fresh WorkoutWizard and stores it in formTracker.frmWorkoutWizard. Any instance
    ''' already stored there is closed before its reference is replaced, so the tracker holds one
    ''' wizard at a time.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        End If
        ' Show is not modal, so this sheet stays open behind the wizard.
        formTracker.frmWorkoutWizard.Show()

    End Sub

    ''' <summary>
    ''' Focus starts in TextBox1 because every keypad image writes to the focused box; with no box
    ''' focused, digit presses change nothing.
    ''' </summary>
    Private Sub Dumbbell_Flyes_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Called at the start of each save. It does its work only when the database file is missing.
    ''' An existing file is left as it is, so the CREATE TABLE runs at most once per file.
    ''' </summary>
    Private Sub CreateDatabase()

        ' create database if it doesn't exist.  Then create table, Workout_ppc

        Dim sqlconnect As SqlCeConnection
        Dim sqlcmd As String

        ' Only the file's presence is checked, not whether the table exists inside it.
        If Not File.Exists("\My Documents\pww_dbase.sdf") Then
            Dim engine As New SqlServerCe.SqlCeEngine("data source=\My Documents\pww_dbase.sdf")
            engine.CreateDatabase()

            ' The engine call makes an empty file; the table is then added through an ordinary
            ' command on a new connection.
            sqlconnect = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
            sqlconnect.Open()

            ' IDENTITY(0,1) numbers rows from 0 upward in insert order. autofill orders by
            ' exercise_id to tell apart the sets saved on one date, so it depends on this
            ' ordering.
            sqlcmd = "CREATE TABLE Workout_ppc (exercise_id int IDENTITY(0,1) Primary Key NOT NULL,user_name nchar(30),date datetime,exercise nchar(35),set_number int,weight int,reps int,comment nchar(255))"

            Dim createTable As SqlCeCommand = New SqlCeCommand(sqlcmd, sqlconnect)
            createTable.CommandType = CommandType.Text
            createTable.ExecuteNonQuery()
            sqlconnect.Close()
        End If

    End Sub

    ''' <summary>
    ''' Keypad digit 1. All ten digit handlers share one pattern: append the digit to the focused
    ''' box, restart the box at that digit if the new text is above 10000, then copy the text into
    ''' the matching Value field. Keypad entry therefore keeps a box between 0 and 10000.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

        ' Any digit press disarms a pending clear-all, so clear must be pressed twice in a row to
        ' empty every box.
        clrcounter = 0

        ' Only the box with focus changes; if no box has focus, the press does nothing. Each If is
        ' independent, but only one control holds focus at a time.
        If TextBox1.Focused = True Then
            TextBox1.Text = (TextBox1.Text & "1")
            ' The text is compared as a number. With "2500" in the box, pressing 1 gives "25001",
            ' which is above 10000, so the box restarts at "1". "1000" also gives "10001" and
            ' restarts.
            If TextBox1.Text > 10000 Then TextBox1.Text = "1"

            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = (TextBox2.Text & "1")
            If TextBox2.Text > 10000 Then TextBox2.Text = "1"
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = (TextBox3.Text & "1")
            If TextBox3.Text > 10000 Then TextBox3.Text = "1"
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = (TextBox4b.Text & "1")
            If TextBox4b.Text > 10000 Then TextBox4b.Text = "1"
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = (TextBox5.Text & "1")
            If TextBox5.Text > 10000 Then TextBox5.Text = "1"
            textbox5Value = CInt(TextBox5.Text)
        End If


        If TextBox6.Focused = True Then
            TextBox6.Text = (TextBox6.Text & "1")
            If TextBox6.Text > 10000 Then TextBox6.Text = "1"
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = (TextBox7b.Text & "1")
            If TextBox7b.Text > 10000 Then TextBox7b.Text = "1"
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = (TextBox8.Text & "1")
            If TextBox8.Text > 10000 Then TextBox8.Text = "1"
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = (TextBox9.Text & "1")
            If TextBox9.Text > 10000 Then TextBox9.Text = "1"
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Keypad digit 2; same steps as digit 1.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click

        clrcounter = 0

        If TextBox1.Focused = True Then
            TextBox1.Text = (TextBox1.Text & "2")
            ' Example: "5000" becomes "50002", which is above 10000, so the box restarts at "2".
            If TextBox1.Text > 10000 Then TextBox1.Text = "2"
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = (TextBox2.Text & "2")
            If TextBox2.Text > 10000 Then TextBox2.Text = "2"
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = (TextBox3.Text & "2")
            If TextBox3.Text > 10000 Then TextBox3.Text = "2"
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = (TextBox4b.Text & "2")
            If TextBox4b.Text > 10000 Then TextBox4b.Text = "2"
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = (TextBox5.Text & "2")
            If TextBox5.Text > 10000 Then TextBox5.Text = "2"
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = (TextBox6.Text & "2")
            If TextBox6.Text > 10000 Then TextBox6.Text = "2"
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = (TextBox7b.Text & "2")
            If TextBox7b.Text > 10000 Then TextBox7b.Text = "2"
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = (TextBox8.Text & "2")
            If TextBox8.Text > 10000 Then TextBox8.Text = "2"
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = (TextBox9.Text & "2")
            If TextBox9.Text > 10000 Then TextBox9.Text = "2"
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Keypad digit 3; same steps as digit 1.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click

        clrcounter = 0

        If TextBox1.Focused = True Then
            TextBox1.Text = (TextBox1.Text & "3")
            If TextBox1.Text > 10000 Then TextBox1.Text = "3"
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = (TextBox2.Text & "3")
            If TextBox2.Text > 10000 Then TextBox2.Text = "3"
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = (TextBox3.Text & "3")
            If TextBox3.Text > 10000 Then TextBox3.Text = "3"
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = (TextBox4b.Text & "3")
            If TextBox4b.Text > 10000 Then TextBox4b.Text = "3"
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = (TextBox5.Text & "3")
            If TextBox5.Text > 10000 Then TextBox5.Text = "3"
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = (TextBox6.Text & "3")
            If TextBox6.Text > 10000 Then TextBox6.Text = "3"
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = (TextBox7b.Text & "3")
            If TextBox7b.Text > 10000 Then TextBox7b.Text = "3"
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = (TextBox8.Text & "3")
            If TextBox8.Text > 10000 Then TextBox8.Text = "3"
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = (TextBox9.Text & "3")
            If TextBox9.Text > 10000 Then TextBox9.Text = "3"
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Keypad digit 4; same steps as digit 1.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click

        clrcounter = 0

        If TextBox1.Focused = True Then
            TextBox1.Text = (TextBox1.Text & "4")
            ' Example: "999" becomes "9994", which is kept, and the field gets 9994.
            If TextBox1.Text > 10000 Then TextBox1.Text = "4"
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = (TextBox2.Text & "4")
            If TextBox2.Text > 10000 Then TextBox2.Text = "4"
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = (TextBox3.Text & "4")
            If TextBox3.Text > 10000 Then TextBox3.Text = "4"
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = (TextBox4b.Text & "4")
            If TextBox4b.Text > 10000 Then TextBox4b.Text = "4"
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = (TextBox5.Text & "4")
            If TextBox5.Text > 10000 Then TextBox5.Text = "4"
            textbox5Value = CInt(TextBox5.Text)
        End If


        If TextBox6.Focused = True Then
            TextBox6.Text = (TextBox6.Text & "4")
            If TextBox6.Text > 10000 Then TextBox6.Text = "4"
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = (TextBox7b.Text & "4")
            If TextBox7b.Text > 10000 Then TextBox7b.Text = "4"
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = (TextBox8.Text & "4")
            If TextBox8.Text > 10000 Then TextBox8.Text = "4"
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = (TextBox9.Text & "4")
            If TextBox9.Text > 10000 Then TextBox9.Text = "4"
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Keypad digit 5; same steps as digit 1.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click

        clrcounter = 0

        If TextBox1.Focused = True Then
            TextBox1.Text = (TextBox1.Text & "5")
            If TextBox1.Text > 10000 Then TextBox1.Text = "5"
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = (TextBox2.Text & "5")
            If TextBox2.Text > 10000 Then TextBox2.Text = "5"
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = (TextBox3.Text & "5")
            If TextBox3.Text > 10000 Then TextBox3.Text = "5"
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = (TextBox4b.Text & "5")
            If TextBox4b.Text > 10000 Then TextBox4b.Text = "5"
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = (TextBox5.Text & "5")
            If TextBox5.Text > 10000 Then TextBox5.Text = "5"
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = (TextBox6.Text & "5")
            If TextBox6.Text > 10000 Then TextBox6.Text = "5"
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = (TextBox7b.Text & "5")
            If TextBox7b.Text > 10000 Then TextBox7b.Text = "5"
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = (TextBox8.Text & "5")
            If TextBox8.Text > 10000 Then TextBox8.Text = "5"
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = (TextBox9.Text & "5")
            If TextBox9.Text > 10000 Then TextBox9.Text = "5"
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub
    ''' <summary>
    ''' Keypad digit 6; same steps as digit 1.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click

        clrcounter = 0

        If TextBox1.Focused = True Then
            TextBox1.Text = (TextBox1.Text & "6")
            If TextBox1.Text > 10000 Then TextBox1.Text = "6"
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = (TextBox2.Text & "6")
            If TextBox2.Text > 10000 Then TextBox2.Text = "6"
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = (TextBox3.Text & "6")
            If TextBox3.Text > 10000 Then TextBox3.Text = "6"
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = (TextBox4b.Text & "6")
            If TextBox4b.Text > 10000 Then TextBox4b.Text = "6"
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = (TextBox5.Text & "6")
            If TextBox5.Text > 10000 Then TextBox5.Text = "6"
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = (TextBox6.Text & "6")
            If TextBox6.Text > 10000 Then TextBox6.Text = "6"
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = (TextBox7b.Text & "6")
            If TextBox7b.Text > 10000 Then TextBox7b.Text = "6"
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = (TextBox8.Text & "6")
            If TextBox8.Text > 10000 Then TextBox8.Text = "6"
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = (TextBox9.Text & "6")
            If TextBox9.Text > 10000 Then TextBox9.Text = "6"
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Keypad digit 7; same steps as digit 1.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click

        clrcounter = 0

        If TextBox1.Focused = True Then
            TextBox1.Text = (TextBox1.Text & "7")
            If TextBox1.Text > 10000 Then TextBox1.Text = "7"
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = (TextBox2.Text & "7")
            If TextBox2.Text > 10000 Then TextBox2.Text = "7"
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = (TextBox3.Text & "7")
            If TextBox3.Text > 10000 Then TextBox3.Text = "7"
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = (TextBox4b.Text & "7")
            If TextBox4b.Text > 10000 Then TextBox4b.Text = "7"
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = (TextBox5.Text & "7")
            If TextBox5.Text > 10000 Then TextBox5.Text = "7"
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = (TextBox6.Text & "7")
            If TextBox6.Text > 10000 Then TextBox6.Text = "7"
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = (TextBox7b.Text & "7")
            If TextBox7b.Text > 10000 Then TextBox7b.Text = "7"
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = (TextBox8.Text & "7")
            If TextBox8.Text > 10000 Then TextBox8.Text = "7"
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = (TextBox9.Text & "7")
            If TextBox9.Text > 10000 Then TextBox9.Text = "7"
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Keypad digit 8; same steps as digit 1.
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click

        clrcounter = 0

        If TextBox1.Focused = True Then
            TextBox1.Text = (TextBox1.Text & "8")
            If TextBox1.Text > 10000 Then TextBox1.Text = "8"
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = (TextBox2.Text & "8")
            If TextBox2.Text > 10000 Then TextBox2.Text = "8"
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = (TextBox3.Text & "8")
            If TextBox3.Text > 10000 Then TextBox3.Text = "8"
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = (TextBox4b.Text & "8")
            If TextBox4b.Text > 10000 Then TextBox4b.Text = "8"
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = (TextBox5.Text & "8")
            If TextBox5.Text > 10000 Then TextBox5.Text = "8"
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = (TextBox6.Text & "8")
            If TextBox6.Text > 10000 Then TextBox6.Text = "8"
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = (TextBox7b.Text & "8")
            If TextBox7b.Text > 10000 Then TextBox7b.Text = "8"
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = (TextBox8.Text & "8")
            If TextBox8.Text > 10000 Then TextBox8.Text = "8"
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = (TextBox9.Text & "8")
            If TextBox9.Text > 10000 Then TextBox9.Text = "8"
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Keypad digit 9; same steps as digit 1.
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click

        clrcounter = 0

        If TextBox1.Focused = True Then
            TextBox1.Text = (TextBox1.Text & "9")
            If TextBox1.Text > 10000 Then TextBox1.Text = "9"
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = (TextBox2.Text & "9")
            If TextBox2.Text > 10000 Then TextBox2.Text = "9"
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = (TextBox3.Text & "9")
            If TextBox3.Text > 10000 Then TextBox3.Text = "9"
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = (TextBox4b.Text & "9")
            If TextBox4b.Text > 10000 Then TextBox4b.Text = "9"
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = (TextBox5.Text & "9")
            If TextBox5.Text > 10000 Then TextBox5.Text = "9"
            textbox5Value = CInt(TextBox5.Text)
        End If


        If TextBox6.Focused = True Then
            TextBox6.Text = (TextBox6.Text & "9")
            If TextBox6.Text > 10000 Then TextBox6.Text = "9"
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = (TextBox7b.Text & "9")
            If TextBox7b.Text > 10000 Then TextBox7b.Text = "9"
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = (TextBox8.Text & "9")
            If TextBox8.Text > 10000 Then TextBox8.Text = "9"
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = (TextBox9.Text & "9")
            If TextBox9.Text > 10000 Then TextBox9.Text = "9"
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Keypad digit 0; same steps as digit 1. In an empty box it gives "0". Leading zeros do not
    ''' reach the field: "05" stores 5.
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click

        clrcounter = 0

        If TextBox1.Focused = True Then
            TextBox1.Text = (TextBox1.Text & "0")
            ' Example: "1000" becomes "10000", which is not above 10000 and is kept. "10000"
            ' becomes "100000", and the box restarts at "0".
            If TextBox1.Text > 10000 Then TextBox1.Text = "0"
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = (TextBox2.Text & "0")
            If TextBox2.Text > 10000 Then TextBox2.Text = "0"
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = (TextBox3.Text & "0")
            If TextBox3.Text > 10000 Then TextBox3.Text = "0"
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = (TextBox4b.Text & "0")
            If TextBox4b.Text > 10000 Then TextBox4b.Text = "0"
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = (TextBox5.Text & "0")
            If TextBox5.Text > 10000 Then TextBox5.Text = "0"
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = (TextBox6.Text & "0")
            If TextBox6.Text > 10000 Then TextBox6.Text = "0"
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = (TextBox7b.Text & "0")
            If TextBox7b.Text > 10000 Then TextBox7b.Text = "0"
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = (TextBox8.Text & "0")
            If TextBox8.Text > 10000 Then TextBox8.Text = "0"
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = (TextBox9.Text & "0")
            If TextBox9.Text > 10000 Then TextBox9.Text = "0"
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub
    ''' <summary>
    ''' Clear key. The first press empties only the focused box and arms clrcounter. A second press,
    ''' with no digit press or focus change in between, empties all nine boxes and returns focus to
    ''' TextBox1.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        'PictureBox12 clears each text box

        If clrcounter = 1 Then
            ' The counter has to be tested before the per-box blocks below. In the other order,
            ' the first press would arm the counter and clear everything at once.
            TextBox1.Text = "" : textbox1Value = 0
            TextBox2.Text = "" : textbox2Value = 0
            TextBox3.Text = "" : textbox3Value = 0
            TextBox4b.Text = "" : textbox4bValue = 0
            TextBox5.Text = "" : textbox5Value = 0
            TextBox6.Text = "" : textbox6Value = 0
            TextBox7b.Text = "" : textbox7bValue = 0
            TextBox8.Text = "" : textbox8Value = 0
            TextBox9.Text = "" : textbox9Value = 0
            clrcounter = 0
            ' Moves entry back to the first set's number after a clear-all.
            TextBox1.Focus()
        End If

        ' Empties the focused box, zeroes its field and arms the clear-all for the next press.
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
    ''' Each box's GotFocus handler disarms the clear-all. A clear press in one box followed by one
    ''' in another box empties only the second box and arms the counter again.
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

    'Pic11 handles cursor down so the user can navigate through the form
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' bitDone stops a chain. Once TextBox1.Focus() has moved focus, the next If would find
        ' TextBox2 focused and move again, so one press would run on through the boxes without the
        ' flag.
        Dim bitDone As Int32 = 0

        ' The order is 1, 2, 3, 4b, 5, 6, 7b, 8, 9, going set by set through set number, weight
        ' and reps.
        If TextBox1.Focused = True And bitDone = 0 Then
            TextBox2.Focus()
            bitDone = 1
        End If

        If TextBox2.Focused = True And bitDone = 0 Then
            TextBox3.Focus()
            bitDone = 1
        End If

        If TextBox3.Focused = True And bitDone = 0 Then
            TextBox4b.Focus()
            bitDone = 1
        End If

        If TextBox4b.Focused = True And bitDone = 0 Then
            TextBox5.Focus()
            bitDone = 1
        End If

        If TextBox5.Focused = True And bitDone = 0 Then
            TextBox6.Focus()
            bitDone = 1
        End If

        If TextBox6.Focused = True And bitDone = 0 Then
            TextBox7b.Focus()
            bitDone = 1
        End If

        If TextBox7b.Focused = True And bitDone = 0 Then
            TextBox8.Focus()
            bitDone = 1
        End If

        If TextBox8.Focused = True And bitDone = 0 Then
            TextBox9.Focus()
            bitDone = 1
        End If

        ' From the last box, focus wraps to TextBox1. With no box focused, the press does nothing.
        If TextBox9.Focused = True And bitDone = 0 Then
            TextBox1.Focus()
            bitDone = 1
        End If
    End Sub

    'Pic13 handles saving to database
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        Dim sqlconnect As SqlCeConnection


        ' Runs before anything else, so the first save finds the file and table in place.
        CreateDatabase()

        ' The body is skipped while a save is under way, because savecounter stays 1 until the
        ' body ends or its database step fails.
        If savecounter = 0 Then
            savecounter = 1
            ' Blank boxes become "0" so CInt below does not throw on empty text. An unused set is
            ' therefore still inserted, with set_number 0, and autofill shows it blank.
            If TextBox1.Text = "" Then TextBox1.Text = 0
            ' Assigning the integer 0 stores the text "0" in the box.
            If TextBox2.Text = "" Then TextBox2.Text = 0
            If TextBox3.Text = "" Then TextBox3.Text = 0
            If TextBox4b.Text = "" Then TextBox4b.Text = 0
            If TextBox5.Text = "" Then TextBox5.Text = 0
            If TextBox6.Text = "" Then TextBox6.Text = 0
            If TextBox7b.Text = "" Then TextBox7b.Text = 0
            If TextBox8.Text = "" Then TextBox8.Text = 0
            If TextBox9.Text = "" Then TextBox9.Text = 0

            ' CInt throws on text that is not a number, and that happens before any row is
            ' written.
            textbox1Value = CInt(TextBox1.Text)
            textbox2Value = CInt(TextBox2.Text)
            textbox3Value = CInt(TextBox3.Text)
            textbox4bValue = CInt(TextBox4b.Text)
            textbox5Value = CInt(TextBox5.Text)
            textbox6Value = CInt(TextBox6.Text)
            textbox7bValue = CInt(TextBox7b.Text)
            textbox8Value = CInt(TextBox8.Text)
            textbox9Value = CInt(TextBox9.Text)


            ' Maps boxes to the three inserts. A box's place here decides which set its value is
            ' stored under and, through the insert order, which autofill slot it returns to.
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

            ' Date.Today has no time part, so every set saved on the same day carries the same
            ' date. The recall query tells two same-day sessions apart by row order.
            workout_date = Date.Today


            ' Every row gets this same user name. autofill filters on exercise alone, so user_name
            ' plays no part in recall.
            user_name = "xxx"
            ' Must match the string autofill queries for, or autofill will not find these rows.
            thisexercise = "Dumbbell Flyes"

            ' Initialized so that the Finally block refers to an assigned variable.
            sqlconnect = Nothing

            Try
                ' The same file path is written out separately in CreateDatabase and autofill; all
                ' three must agree.
                sqlconnect = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")

                Dim sqlcmd1 As SqlCeCommand = sqlconnect.CreateCommand
                Dim sqlcmd2 As SqlCeCommand = sqlconnect.CreateCommand
                Dim sqlcmd3 As SqlCeCommand = sqlconnect.CreateCommand

                ' SQL Server Compact binds the ? placeholders by position, so parameters must be
                ' added in column order. Their names are used only to set values below.
                sqlcmd1.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                sqlcmd1.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                sqlcmd1.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                sqlcmd1.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                sqlcmd1.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                sqlcmd1.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                sqlcmd1.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))


                sqlcmd1.Parameters("user_name").Value = user_name
                sqlcmd1.Parameters("date").Value = workout_date
                sqlcmd1.Parameters("exercise").Value = thisexercise
                sqlcmd1.Parameters("set_number").Value = exSet1
                sqlcmd1.Parameters("weight").Value = exWeight1
                sqlcmd1.Parameters("reps").Value = exReps1

                ' The connection opens only after the first command is built, and all three
                ' inserts share it.
                sqlconnect.Open()

                ' Set 1 is inserted first, then set 2, then set 3, so set 3 gets the highest
                ' exercise_id and autofill's descending order meets it first. Each insert commits
                ' on its own: if a later one throws, the rows already written stay.
                Dim iResult As Int32 = sqlcmd1.ExecuteNonQuery()


                sqlcmd2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                sqlcmd2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                sqlcmd2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                sqlcmd2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                sqlcmd2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                sqlcmd2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                sqlcmd2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                sqlcmd2.Parameters("user_name").Value = user_name
                sqlcmd2.Parameters("date").Value = workout_date
                sqlcmd2.Parameters("exercise").Value = thisexercise
                sqlcmd2.Parameters("set_number").Value = exSet2
                sqlcmd2.Parameters("weight").Value = exWeight2
                sqlcmd2.Parameters("reps").Value = exReps2

                iResult = sqlcmd2.ExecuteNonQuery()


                sqlcmd3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                sqlcmd3.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                sqlcmd3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                sqlcmd3.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                sqlcmd3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                sqlcmd3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                sqlcmd3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                sqlcmd3.Parameters("user_name").Value = user_name
                sqlcmd3.Parameters("date").Value = workout_date
                sqlcmd3.Parameters("exercise").Value = thisexercise
                sqlcmd3.Parameters("set_number").Value = exSet3
                sqlcmd3.Parameters("weight").Value = exWeight3
                sqlcmd3.Parameters("reps").Value = exReps3

                iResult = sqlcmd3.ExecuteNonQuery()

            Catch ex As SqlCeException
                ' A database error is reported and savecounter is reset so saving works again. The
                ' boxes keep their text, with blank boxes now showing 0.
                MsgBox("Your " + thisexercise + " sets could not be saved. " + ex.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                savecounter = 0
                ' Exit Sub still runs the Finally block, which closes the connection.
                Exit Sub

            Finally

                ' Open is called just before the first insert. If something throws earlier, the
                ' connection was never opened and is not closed here.
                If sqlconnect.State = ConnectionState.Open Then
                    sqlconnect.Close()
                End If

            End Try

            Dim iAnswer As MsgBoxResult
            ' Both answers empty the boxes and untick CheckBox1; No also hides the form.
            iAnswer = MsgBox("Your " + thisexercise + " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")
            If iAnswer = MsgBoxResult.Yes Then
                TextBox1.Text = "" : textbox1Value = 0
                TextBox2.Text = "" : textbox2Value = 0
                TextBox3.Text = "" : textbox3Value = 0
                TextBox4b.Text = "" : textbox4bValue = 0
                TextBox5.Text = "" : textbox5Value = 0
                TextBox6.Text = "" : textbox6Value = 0
                TextBox7b.Text = "" : textbox7bValue = 0
                TextBox8.Text = "" : textbox8Value = 0
                TextBox9.Text = "" : textbox9Value = 0
                ' Unticking raises CheckStateChanged only if the box was ticked. That handler then
                ' runs its clear branch and sets checkboxcounter back to 0, which keeps the
                ' counter in step with the check state.
                CheckBox1.CheckState = CheckState.Unchecked
                TextBox1.Focus()
            End If

            If iAnswer = MsgBoxResult.No Then
                TextBox1.Text = "" : textbox1Value = 0
                TextBox2.Text = "" : textbox2Value = 0
                TextBox3.Text = "" : textbox3Value = 0
                TextBox4b.Text = "" : textbox4bValue = 0
                TextBox5.Text = "" : textbox5Value = 0
                TextBox6.Text = "" : textbox6Value = 0
                TextBox7b.Text = "" : textbox7bValue = 0
                TextBox8.Text = "" : textbox8Value = 0
                TextBox9.Text = "" : textbox9Value = 0
                CheckBox1.CheckState = CheckState.Unchecked
                ' Hide keeps the form and its fields alive; nothing here closes it.
                Me.Hide()
            End If

            ' Re-enables saving for the next press.
            savecounter = 0
        End If


    End Sub

    ''' <summary>
    ''' Switches on checkboxcounter: the first change fills the boxes from the database and the next
    ''' one empties them. Ticking and unticking therefore alternate between autofill and clear.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        'CHECK IF CHECKBOX HAS BEEN CHECKED/Unchecked
        'CHECKBOX WILL AUTOFILL THE SCREEN TO THE LAST SESSION VALUES
        If checkboxcounter = 0 Then
            ' autofill runs before the counter moves to 1, so if it throws, the counter stays 0
            ' while the box shows as ticked.
            autofill()
            checkboxcounter = checkboxcounter + 1
        Else
            ' Empties the boxes and their fields, and puts focus back in TextBox1 for fresh entry.
            TextBox1.Text = "" : textbox1Value = 0
            TextBox2.Text = "" : textbox2Value = 0
            TextBox3.Text = "" : textbox3Value = 0
            TextBox4b.Text = "" : textbox4bValue = 0
            TextBox5.Text = "" : textbox5Value = 0
            TextBox6.Text = "" : textbox6Value = 0
            TextBox7b.Text = "" : textbox7bValue = 0
            TextBox8.Text = "" : textbox8Value = 0
            TextBox9.Text = "" : textbox9Value = 0
            TextBox1.Focus()
            checkboxcounter = 0
        End If
    End Sub

    ''' <summary>
    ''' Loads the latest saved sets of this exercise into the boxes. It empties the boxes and slots,
    ''' reads rows newest first, fills up to three slots from the latest date, then writes the slots
    ''' back with zeros shown as blanks.
    ''' </summary>
    Sub autofill()
        Dim sqlcmd As SqlCeCommand
        Dim sqlconnection As SqlCeConnection
        Dim sqldr As SqlCeDataReader
        Dim sqlcmdText As String
        Dim counter As Int32
        Dim lastdate As Date

        counter = 1

        ' Must be the same string the save handler stores as the exercise.
        thisexercise = "Dumbbell Flyes"

        ' Only the box text is reset here; the textbox Value fields are untouched. The save
        ' handler rebuilds those fields from the text before using them.
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""
        ' Zeroed so that slots the loop does not reach display as blank at the end.
        SET1 = 0 : WEIGHT1 = 0 : REPS1 = 0
        SET2 = 0 : WEIGHT2 = 0 : REPS2 = 0
        SET3 = 0 : WEIGHT3 = 0 : REPS3 = 0

        'CONNECT TO DATABASE TO RESET VARIABLES
        sqlconnection = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        ' There is no Catch here: an exception from opening or reading reaches the caller after
        ' Finally has closed the connection.
        Try
        sqlconnection.Open()

        'EXTRACT FROM DATABASE
        sqlcmdText = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        ' The single ? is bound to the exercise parameter added below.
        sqlcmdText = sqlcmdText & "(exercise = ?"
        ' Rows with set_number 0 come from sets saved with a blank Set box, and they are read
        ' too. ORDER BY date DESC, exercise_id DESC puts the latest day's last save first, its
        ' third set first. Only that day's sets fill the slots; a slot it leaves over stays blank.
        sqlcmdText = sqlcmdText & ") ORDER BY date DESC,exercise_id DESC"

        sqlcmd = New SqlCeCommand(sqlcmdText, sqlconnection)
        ' Bound with the same NChar(35) type used when inserting the exercise column.
        sqlcmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        sqlcmd.Parameters("exercise").Value = thisexercise
        sqldr = sqlcmd.ExecuteReader()


        'ASSIGN VARIABLES VALUES FROM LAST SESSIONS

        While sqldr.Read()
            ' Only the first three rows of the latest day are used. Later rows of that day are
            ' read and counted, but their values are not kept.
            If counter = 1 Then lastdate = CDate(sqldr("date"))
            ' Stops at the first row with an earlier date. Example: if the latest date has only
            ' two rows, the loop fills slots 3 and 2, leaves at the third row, and slot 1 stays 0.
            If CDate(sqldr("date")) <> lastdate Then Exit While
            ' Slots fill in reverse of read order. With one save stored as ids 10, 11 and 12, the
            ' reader returns 12, 11, 10: row 12 (set 3) goes to slot 3, row 11 to slot 2, and row
            ' 10 to slot 1.
            If counter = 3 Then
                SET1 = CInt(sqldr("set_number"))
                WEIGHT1 = CInt(sqldr("weight"))
                REPS1 = CInt(sqldr("reps"))
            ElseIf counter = 2 Then
                SET2 = CInt(sqldr("set_number"))
                WEIGHT2 = CInt(sqldr("weight"))
                REPS2 = CInt(sqldr("reps"))
            ElseIf counter = 1 Then
                SET3 = CInt(sqldr("set_number"))
                WEIGHT3 = CInt(sqldr("weight"))
                REPS3 = CInt(sqldr("reps"))
            End If

            counter = counter + 1
        End While

        ' Closing the reader here comes before the connection is closed in Finally.
        sqldr.Close()
        Finally
        sqlconnection.Close()
        End Try

        ' counter still being 1 means no row has been read into any slot.
        If counter = 1 Then
            ' Shown when the table has no row for this exercise. The boxes are still written
            ' below, and all come out blank.
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
        End If

        ' Slots go to boxes in the same layout the save handler reads: slot 1 to TextBox1 through
        ' TextBox3, slot 2 to TextBox4b through TextBox6, slot 3 to TextBox7b through TextBox9.
        TextBox1.Text = CStr(SET1)
        ' The text is compared as a number, so a stored 0, including a set saved from a blank box,
        ' shows as an empty box. It then looks the same as a slot no row filled.
        If TextBox1.Text = 0 Then TextBox1.Text = ""
        TextBox2.Text = CStr(WEIGHT1)
        If TextBox2.Text = 0 Then TextBox2.Text = ""
        TextBox3.Text = CStr(REPS1)
        If TextBox3.Text = 0 Then TextBox3.Text = ""
        TextBox4b.Text = CStr(SET2)
        If TextBox4b.Text = 0 Then TextBox4b.Text = ""
        TextBox5.Text = CStr(WEIGHT2)
        If TextBox5.Text = 0 Then TextBox5.Text = ""
        TextBox6.Text = CStr(REPS2)
        If TextBox6.Text = 0 Then TextBox6.Text = ""
        TextBox7b.Text = CStr(SET3)
        If TextBox7b.Text = 0 Then TextBox7b.Text = ""
        TextBox8.Text = CStr(WEIGHT3)
        If TextBox8.Text = 0 Then TextBox8.Text = ""
        TextBox9.Text = CStr(REPS3)
        If TextBox9.Text = 0 Then TextBox9.Text = ""

    End Sub

End Class
