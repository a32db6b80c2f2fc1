' Runs a handheld data-entry form that records up to three lines of set number, weight and reps
' for the Smith Bench Press and stores them in a SQL Server Compact database file under My
' Documents. Picture boxes serve as an on-screen keypad: ten of them append a digit to whichever
' of the nine text boxes has focus, one moves focus to the next box in a fixed cycle, one clears,
' and one saves. Each box's number is mirrored in a textboxNValue field, and saving rebuilds those
' fields from the box text, copies them into the exSet, exWeight and exReps fields and inserts
' three rows dated today. Checking CheckBox1 calls autofill, which reads the rows of the newest
' date for this exercise into the SET, WEIGHT and REPS fields and then into the boxes, and the
' next state change of the box clears them again. The save handler calls CreateDatabase before
' inserting, so the file and table exist before the first insert.
Option Explicit On

Imports System.IO
Imports System.Data.SqlServerCe

Partial Public Class Smith_Bench_Press_Sheet

    ''' <summary>
    ''' State of the clear key, either 0 or 1. The clear handler sets it to 1 after emptying one
    ''' box, and a second clear press while it is still 1 empties all nine boxes. Every digit press
    ''' and every GotFocus handler sets it back to 0, so the full clear needs two clear presses with
    ''' nothing in between.
    ''' </summary>
    Private Dim clrcounter As Integer = 0
    ''' <summary>
    ''' Set to 1 while the save handler is running and set back to 0 when it ends or when an insert
    ''' fails. A save press that arrives while it is 1 returns at once without inserting anything.
    ''' </summary>
    Private Dim savecounter As Integer = 0
    ''' <summary>
    ''' These nine fields hold the numbers shown in the nine boxes. TextBox1, 2 and 3 are set,
    ''' weight and reps of line one, TextBox4b, 5 and 6 are line two, and TextBox7b, 8 and 9 are
    ''' line three. The digit and clear handlers keep each field in step with its box, and the save
    ''' handler rebuilds all of them from the box text.
    ''' </summary>
    Private Dim textbox1Value As Integer
    Private Dim textbox2Value As Integer
    Private Dim textbox3Value As Integer
    Private Dim textbox4bValue As Integer
    Private Dim textbox5Value As Integer
    Private Dim textbox6Value As Integer
    Private Dim textbox7bValue As Integer
    Private Dim textbox8Value As Integer
    Private Dim textbox9Value As Integer
    ''' <summary>
    ''' Stored in the user_name column. The save handler always sets it to the same fixed text
    ''' before inserting.
    ''' </summary>
    Private Dim user_name As String
    ''' <summary>
    ''' Set to DateTime.Today by the save handler, so it has no time part and is equal for every
    ''' save made on the same day.
    ''' </summary>
    Private Dim workout_date As Date
    ''' <summary>
    ''' The exercise name. It is written into the exercise column on save, and autofill filters on
    ''' it, so both handlers must assign exactly the same text for autofill to find saved rows.
    ''' </summary>
    Private Dim thisexercise As String

    ''' <summary>
    ''' The nine values inserted on save, one row per line: exSet1, exWeight1 and exReps1 come from
    ''' TextBox1 to 3, and the other two lines follow the same order.
    ''' </summary>
    Private Dim exSet1 As Integer
    Private Dim exWeight1 As Integer
    Private Dim exReps1 As Integer
    Private Dim exSet2 As Integer
    Private Dim exWeight2 As Integer
    Private Dim exReps2 As Integer
    Private Dim exSet3 As Integer
    Private Dim exWeight3 As Integer
    Private Dim exReps3 As Integer

    'values used with the auto-fill routine
    Private Dim checkboxcounter As Integer = 0
    ''' <summary>
    ''' Set by autofill, the first line of the last save into SET1, WEIGHT1 and REPS1.
    ''' </summary>
    Private Dim SET1 As Integer
    Private Dim WEIGHT1 As Integer
    Private Dim REPS1 As Integer
    ''' <summary>
    ''' The second line of the last save comes from the second row autofill reads. SET3, WEIGHT3 and
    ''' REPS3 come from the first row it reads, which is the last row inserted.
    ''' </summary>
    Private Dim SET2 As Integer
    Private Dim WEIGHT2 As Integer
    Private Dim REPS2 As Integer
    Private Dim SET3 As Integer
    Private Dim WEIGHT3 As Integer
    Private Dim REPS3 As Integer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Entry point of the application. Application.Run shows a new sheet and returns only after
    ''' that form closes.
    ''' </summary>
    Public Shared Sub Main()

        Application.Run(New Smith_Bench_Press_Sheet())

    End Sub

    ''' <summary>
    ''' Opens a new WorkoutWizard form. If formTracker already holds one, that form is closed first,
    ''' so the shared reference never points to more than one live wizard created here.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        'MenuItem1 is Home, not  MenuItem2 as indicated on a lower numbered worksheet in this project.
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If
        formTracker.frmWorkoutWizard.Show()

    End Sub

    ''' <summary>
    ''' Focuses the first box on load so that the keypad digits have a target straight away.
    ''' </summary>
    Private Sub Smith_Bench_Press_Sheet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Creates the database file and its table on the first save, and returns at once when the file
    ''' already exists. Because only the file's existence is checked, a file that exists without the
    ''' Workout_ppc table is left unchanged.
    ''' </summary>
    Private Sub CreateDatabase()

        'Return if the database file exists
        If (System.IO.File.Exists("\My Documents\pww_dbase.sdf")) Then
            Return
        End If

        ' Create the database.
        Dim clrengine As System.Data.SqlServerCe.SqlCeEngine
        ' SqlCeEngine.CreateDatabase writes a new empty database file at the path given in the
        ' connection string.
        clrengine = New System.Data.SqlServerCe.SqlCeEngine("data source=\My Documents\pww_dbase.sdf")
        clrengine.CreateDatabase()

        ' Open one connection for both table and index creation.
        Dim clrconnection As System.Data.SqlServerCe.SqlCeConnection
        clrconnection = New System.Data.SqlServerCe.SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        clrconnection.Open()
        Dim strsql As String
        ' exercise_id starts at 0 and grows by 1 with each insert. autofill sorts on it to tell
        ' the rows of one save apart from others made on the same date, because the date column
        ' alone is equal for all of them.
        strsql = "CREATE TABLE Workout_ppc (exercise_id int IDENTITY(0,1) Primary Key NOT NULL,user_name nchar(30),date datetime,exercise nchar(35),set_number int,weight int,reps int,comment nchar(255))"
        Dim clrcommand As New System.Data.SqlServerCe.SqlCeCommand(strsql, clrconnection)
        clrcommand.CommandType = CommandType.Text
        clrcommand.ExecuteNonQuery()
        clrconnection.Close()
    End Sub

    ''' <summary>
    ''' Keypad digit 1. Appends "1" to the box that currently has focus and updates that box's value
    ''' field. The comparison against 10000 converts the text to a number. An example: "1000"
    ''' becomes "10001", which is greater than 10000, so the box restarts at "1". "999" becomes
    ''' "9991" and is kept. Only one control holds focus at a time, so at most one branch runs, and
    ''' if no box has focus nothing changes.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' A digit press cancels a pending full clear, so the next clear press only empties the
        ' focused box.
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "1"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If
            ' CInt drops leading zeros. For example, "0" followed by "1" shows "01" in the box but
            ' stores 1 in the field.
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "1"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "1"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "1"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "1"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "1"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "1"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "1"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "1"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "1"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "1"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "1"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "1"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "1"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "1"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "1"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "1"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Keypad digit 2. Works the same way as digit 1: "2" is appended to the focused box, and any
    ''' result above 10000 restarts as "2". For example, "5000" becomes "50002", which is over the
    ''' limit, so the box shows "2".
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "2"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "2"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "2"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "2"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "2"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "2"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "2"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "2"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "2"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "2"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "2"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "2"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "2"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "2"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "2"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "2"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "2"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "2"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Keypad digit 3. Same append-and-limit steps as the other digit keys. For example, "120"
    ''' becomes "1203" and is kept, while "1200" becomes "12003" and restarts as "3".
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "3"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "3"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "3"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "3"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "3"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "3"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "3"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "3"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "3"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "3"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "3"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "3"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "3"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "3"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "3"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "3"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "3"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "3"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Keypad digit 4. Appends "4" to the focused box. A five-digit result above 10000 restarts the
    ''' box at "4", and its value field is updated to match.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "4"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "4"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "4"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "4"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "4"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "4"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "4"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "4"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "4"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "4"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "4"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "4"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "4"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "4"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "4"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "4"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "4"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "4"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Keypad digit 5. For example, "1000" becomes "10005", which is over the limit, so the box
    ''' restarts at "5" and its field holds 5.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "5"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "5"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "5"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "5"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "5"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "5"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "5"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "5"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "5"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "5"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "5"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "5"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "5"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "5"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "5"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "5"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "5"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "5"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Keypad digit 6. Same steps as the other digit keys. Any five-digit text above 10000 is
    ''' replaced by the single digit, so a box never holds more than five digits.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "6"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "6"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "6"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "6"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "6"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "6"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "6"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "6"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "6"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "6"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "6"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "6"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "6"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "6"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "6"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "6"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "6"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "6"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Keypad digit 7. Appends "7" to the focused box and refreshes that box's value field,
    ''' restarting at "7" when the result is above 10000.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "7"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "7"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "7"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "7"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "7"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "7"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "7"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "7"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "7"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "7"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "7"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "7"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "7"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "7"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "7"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "7"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "7"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "7"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Keypad digit 8. Same steps as the other digit keys, with "8" as both the appended digit and
    ''' the restart value.
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "8"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "8"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "8"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "8"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "8"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "8"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "8"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "8"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "8"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "8"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "8"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "8"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "8"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "8"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "8"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "8"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "8"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "8"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Keypad digit 9. For example, "999" becomes "9999" and is kept, while "9999" becomes "99999"
    ''' and restarts as "9".
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "9"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "9"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "9"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "9"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "9"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "9"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "9"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "9"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "9"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "9"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "9"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "9"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "9"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "9"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "9"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "9"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "9"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "9"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Keypad digit 0. Here the restart value is "0". "1000" becomes "10000", which is not greater
    ''' than 10000 and is kept, so 10000 is the largest value a box can hold. "1001" becomes "10010"
    ''' and restarts at "0".
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "0"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "0"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "0"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "0"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "0"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "0"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "0"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "0"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "0"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "0"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "0"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "0"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "0"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "0"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "0"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "0"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "0"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "0"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Clear key with two steps. The first press empties only the focused box and sets clrcounter
    ''' to 1. A second press right after it empties all nine boxes, zeros their fields, resets the
    ''' counter and moves focus to TextBox1.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox12.Click

        ' This block runs before the per-box checks below. After it calls TextBox1.Focus, if
        ' TextBox1 then reports Focused, the check below empties it again and sets clrcounter back
        ' to 1, so a further press clears every box again.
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

        ' Only the focused box is emptied here. Setting clrcounter to 1 arms the full clear for
        ' the next press.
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
    ''' Moving focus to another box cancels a pending full clear. The other eight GotFocus handlers
    ''' below do the same for their boxes.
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
    ''' Next-field key. Moves focus through the boxes in the order 1, 2, 3, 4b, 5, 6, 7b, 8, 9 and
    ''' then back to 1.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' Starts at 0 on each call. It is set to 1 after the first move, so the checks that follow
        ' do not see the newly focused box and move focus again. Without it, one press would run
        ' through the rest of the chain.
        Dim tab As Integer


        ' Shift the keyboard focus to the next textbox, as the TAB key would
        If TextBox1.Focused And tab = 0 Then
            ' The later checks are skipped because tab is now 1, even though TextBox2 may already
            ' report Focused.
            TextBox2.Focus()
            tab = 1
        End If

        If TextBox2.Focused And tab = 0 Then
            TextBox3.Focus()
            tab = 1
        End If

        If TextBox3.Focused And tab = 0 Then
            TextBox4b.Focus()
            tab = 1
        End If

        If TextBox4b.Focused And tab = 0 Then
            TextBox5.Focus()
            tab = 1
        End If

        If TextBox5.Focused And tab = 0 Then
            TextBox6.Focus()
            tab = 1
        End If

        If TextBox6.Focused And tab = 0 Then
            TextBox7b.Focus()
            tab = 1
        End If

        If TextBox7b.Focused And tab = 0 Then
            TextBox8.Focus()
            tab = 1
        End If
        If TextBox8.Focused And tab = 0 Then
            TextBox9.Focus()
            tab = 1
        End If
        If TextBox9.Focused And tab = 0 Then
            ' Wraps from the last box back to the first.
            TextBox1.Focus()
            tab = 1
        End If

    End Sub
    ''' <summary>
    ''' Save key. It makes sure the database exists, turns the nine boxes into three rows and
    ''' inserts them with today's date. It then asks whether more sets follow, and clears the sheet
    ''' either way. On No, it also hides the form.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox13.Click

        ' Called before the savecounter check, so the file and table exist even when this press
        ' returns early.
        CreateDatabase()
        ' Guards against a second save starting while one is still in progress, for example while
        ' the confirmation message box is showing.
        If savecounter = 1 Then
            Return
        End If

        savecounter = 1

        'make sure all textboxes have a value other than the null value.
        If TextBox1.Text = "" Then
            ' Assigning the Integer 0 stores the text "0". A blank box therefore saves as 0 rather
            ' than failing in CInt. For example, a sheet with only line one filled stores lines
            ' two and three as rows of zeros.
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

        'since the text values are really integers, they must be converted for use 
        'with the database.
        textbox1Value = CInt(TextBox1.Text)
        textbox2Value = CInt(TextBox2.Text)
        textbox3Value = CInt(TextBox3.Text)
        textbox4bValue = CInt(TextBox4b.Text)
        textbox5Value = CInt(TextBox5.Text)
        textbox6Value = CInt(TextBox6.Text)
        textbox7bValue = CInt(TextBox7b.Text)
        textbox8Value = CInt(TextBox8.Text)
        textbox9Value = CInt(TextBox9.Text)

        'map text values to db values
        exSet1 = textbox1Value
        ' The weight of each line comes from the middle box of that line's three: TextBox2,
        ' TextBox5 and TextBox8.
        exWeight1 = textbox2Value
        exReps1 = textbox3Value
        exSet2 = textbox4bValue
        exWeight2 = textbox5Value
        exReps2 = textbox6Value
        exSet3 = textbox7bValue
        exWeight3 = textbox8Value
        exReps3 = textbox9Value

        'map textbox values to db values
        exSet1 = textbox1Value
        exWeight1 = textbox2Value
        exReps1 = textbox3Value
        exSet2 = textbox4bValue
        exWeight2 = textbox5Value
        exReps2 = textbox6Value
        exSet3 = textbox7bValue
        exWeight3 = textbox8Value
        exReps3 = textbox9Value

        'get date for insert into database
        workout_date = System.DateTime.Today

        'Prompt the user whether to continue with the worksheet or to quit and save data
        Dim response As MsgBoxResult
        ' workout_date is DateTime.Today, the date with time 00:00. Every save on the same day
        ' therefore stores the same date. autofill orders by date DESC, then exercise_id DESC, so
        ' the rows of the last save come first.
        Dim tempdate As Date = workout_date
        ' Every row is saved under this same user_name value.
        user_name = "xxx"
        thisexercise = "Smith Bench Press"

        ' Use a try/catch/finally block to open and insert data into the database.
        Dim clrconnection As System.Data.SqlServerCe.SqlCeConnection = Nothing
        ' The three inserts run as separate statements on one connection. If a later insert fails,
        ' the rows inserted before it stay stored, and the catch block reports the failure.
        Try
            ' Open one connection for all three insert commands.
            clrconnection = New System.Data.SqlServerCe.SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")

            ' Create three command objects, and add input parameters.
            Dim clrcommand1 As System.Data.SqlServerCe.SqlCeCommand = clrconnection.CreateCommand
            Dim clrcommand2 As System.Data.SqlServerCe.SqlCeCommand = clrconnection.CreateCommand
            Dim clrcommand3 As System.Data.SqlServerCe.SqlCeCommand = clrconnection.CreateCommand

            'have the system insert into the db the variables on line 1 of the worksheet
            clrcommand1.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"

            ' The parameter names, types and sizes match the table's columns: nchar(30), datetime,
            ' nchar(35) and three int columns. The placeholders in the statement are filled in the
            ' order the parameters are added.
            clrcommand1.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("user_name", System.Data.SqlDbType.NChar, 30))
            clrcommand1.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", System.Data.SqlDbType.DateTime))
            clrcommand1.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", System.Data.SqlDbType.NChar, 35))
            clrcommand1.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("set_number", System.Data.SqlDbType.Int))
            clrcommand1.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("weight", System.Data.SqlDbType.Int))
            clrcommand1.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("reps", System.Data.SqlDbType.Int))

            clrcommand1.Parameters.Item("user_name").Value = user_name
            clrcommand1.Parameters.Item("date").Value = workout_date
            clrcommand1.Parameters.Item("exercise").Value = thisexercise
            clrcommand1.Parameters.Item("set_number").Value = exSet1
            clrcommand1.Parameters.Item("weight").Value = exWeight1
            clrcommand1.Parameters.Item("reps").Value = exReps1

            ' The connection is opened only after the first command is fully set up. Commands two
            ' and three reuse it while it is still open.
            clrconnection.Open()

            ' Line one is inserted first, then lines two and three, so the three rows get
            ' increasing exercise_id values. autofill depends on this order to put each row back
            ' on its own line.
            clrcommand1.ExecuteNonQuery()

            'insert line two vars to db
            clrcommand2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"

            clrcommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("user_name", System.Data.SqlDbType.NChar, 30))
            clrcommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", System.Data.SqlDbType.DateTime))
            clrcommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", System.Data.SqlDbType.NChar, 35))
            clrcommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("set_number", System.Data.SqlDbType.Int))
            clrcommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("weight", System.Data.SqlDbType.Int))
            clrcommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("reps", System.Data.SqlDbType.Int))

            clrcommand2.Parameters.Item("user_name").Value = user_name
            clrcommand2.Parameters.Item("date").Value = workout_date
            clrcommand2.Parameters.Item("exercise").Value = thisexercise
            clrcommand2.Parameters.Item("set_number").Value = exSet2
            clrcommand2.Parameters.Item("weight").Value = exWeight2
            clrcommand2.Parameters.Item("reps").Value = exReps2
            clrcommand2.ExecuteNonQuery()

            'insert line3 variables
            clrcommand3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
            clrcommand3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("user_name", System.Data.SqlDbType.NChar, 30))
            clrcommand3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", System.Data.SqlDbType.DateTime))
            clrcommand3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", System.Data.SqlDbType.NChar, 35))
            clrcommand3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("set_number", System.Data.SqlDbType.Int))
            clrcommand3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("weight", System.Data.SqlDbType.Int))
            clrcommand3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("reps", System.Data.SqlDbType.Int))
            clrcommand3.Parameters.Item("user_name").Value = user_name
            clrcommand3.Parameters.Item("date").Value = workout_date
            clrcommand3.Parameters.Item("exercise").Value = thisexercise
            clrcommand3.Parameters.Item("set_number").Value = exSet3
            clrcommand3.Parameters.Item("weight").Value = exWeight3
            clrcommand3.Parameters.Item("reps").Value = exReps3
            clrcommand3.ExecuteNonQuery()


        Catch objException As System.Data.SqlServerCe.SqlCeException
            ' A SqlCeException is reported and the handler ends without the saved prompt.
            MsgBox("Your " + thisexercise + " sets could not be saved. " + objException.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
            ' Resetting savecounter lets the user press save again after an error. The Finally
            ' block still runs before this Return completes, so the connection is closed.
            savecounter = 0
            Return
        Finally
            ' always close an open connection
            If clrconnection.State = ConnectionState.Open Then
                ' Closing only when the connection is Open handles a failure that happened before
                ' Open was called.
                clrconnection.Close()
            End If
        End Try


        ' This runs after the Try block only when no insert raised a SqlCeException.
        response = MsgBox("Your " + thisexercise + " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")

        ' Both answers clear all nine boxes and their fields and uncheck CheckBox1. Only Yes then
        ' puts focus on TextBox1 so that the next sets can be entered.
        If response = MsgBoxResult.Yes Then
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
            ' If CheckBox1 was checked, unchecking it raises CheckStateChanged, and with
            ' checkboxcounter at 1 that handler clears the boxes and sets the counter back to 0.
            ' This keeps the counter matched to the unchecked box. If it was already unchecked, no
            ' event is raised.
            CheckBox1.CheckState = CheckState.Unchecked
            TextBox1.Focus()
        End If

        If response = MsgBoxResult.No Then  'this should return the user to the Workout Wizard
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

            ' The form is hidden rather than closed, so it keeps its field values and can be shown
            ' again.
            Me.Hide()

        End If

        ' Reached after either answer, and after any other MsgBox result. It allows the next save.
        savecounter = 0

    End Sub


    ''' <summary>
    ''' Chooses the action from checkboxcounter rather than from CheckState. Each state change
    ''' alternates between running autofill and clearing the boxes, so the counter and the box stay
    ''' matched only while every change passes through this handler.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        ' The counter is raised after autofill returns. If autofill throws, the counter stays 0
        ' and the next change tries autofill again.
        If checkboxcounter = 0 Then  'send to auto-fill sub
            autofill()
            checkboxcounter += 1
        Else   'clear the fields
            ' The clear branch sets only the boxes and their textboxNValue fields. SET1 to REPS3
            ' keep the values the last autofill loaded.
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


    ' == Here is the Auto-Fill Routine for PWW
    Public Sub autofill()

        ' Fills the nine boxes from the last save of this exercise. It reads rows newest first,
        ' keeps at most the first three of the newest date, places them on the lines in reverse
        ' read order, and shows zeros as empty boxes.
        Dim cmd As SqlCeCommand
        Dim reader As SqlCeDataReader
        ' Counts the rows read, starting at 1. After the loop it is 1 only if no row was read, and
        ' it decides which line the current row fills: 1 goes to line three, 2 to line two and 3
        ' to line one.
        Dim exCount As Integer = 1
        ' Holds the date of the first row read. A row with a different date ends the loop, and
        ' because the rows are sorted by date descending, all later rows are older as well.
        Dim lastdate As Date
        thisexercise = "Smith Bench Press"

        'First, clear any existing data in the textboxes:
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""
        ' Zeroing these fields first means that any line no row reaches is shown empty, not with
        ' values from an earlier autofill.
        SET1 = 0 : WEIGHT1 = 0 : REPS1 = 0
        SET2 = 0 : WEIGHT2 = 0 : REPS2 = 0
        SET3 = 0 : WEIGHT3 = 0 : REPS3 = 0


        'Open new SQLconnection
        Dim str_conn As String = "Data Source=\My Documents\pww_dbase.sdf"
        ' The connection opens the file directly. CreateDatabase is not called here, so the file
        ' must already exist.
        Dim conn As SqlCeConnection = New SqlCeConnection(str_conn)
        conn.Open()

        'Read from the database
        Dim str_Query As String = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        ' Rows come newest date first, then newest exercise_id first. Each save writes its three
        ' rows, blank ones as zeros, so the first three rows are the last save, its third row
        ' first.
        str_Query = str_Query & "(exercise = ?"
        ' A worked example: a save writes rows with ids 10, 11 and 12 for lines one, two and
        ' three. Sorted by exercise_id descending they are read as 12, 11 and 10, so row 12 fills
        ' line three and row 10 fills line one.
        str_Query = str_Query & ")  ORDER BY date DESC,exercise_id DESC"
        cmd = New SqlCeCommand(str_Query, conn)
        ' The parameter is nchar(35), the same as the exercise column and the parameter used for
        ' inserting. The filter therefore compares values stored the same way.
        cmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        cmd.Parameters.Item("exercise").Value = thisexercise


        'Load the table with data
        reader = cmd.ExecuteReader()
        ' Only the first three rows of the newest date are copied into fields, the third line
        ' first; any later rows of that date are read and counted but not used. Fields no row
        ' reaches stay 0.
        While reader.Read

            ' Only the first row sets lastdate. The rows after it are compared with that date.
            If exCount = 1 Then
                lastdate = CDate(reader.Item("date"))
            ElseIf CDate(reader.Item("date")) <> lastdate Then
                ' Exit While skips the row counting below, so exCount stays one past the number of
                ' rows from the newest date that were read.
                Exit While
            End If

            ' If the newest date has only one or two rows, they fill line three, then line two,
            ' and line one stays zero.
            If exCount = 3 Then
                ' The reader items are assigned to Integer fields through an implicit conversion.
                ' The int columns convert directly.
                SET1 = reader.Item("set_number")
                WEIGHT1 = reader.Item("weight")
                REPS1 = reader.Item("reps")
            ElseIf exCount = 2 Then
                SET2 = reader.Item("set_number")
                WEIGHT2 = reader.Item("weight")
                REPS2 = reader.Item("reps")
            ElseIf exCount = 1 Then
                SET3 = reader.Item("set_number")
                WEIGHT3 = reader.Item("weight")
                REPS3 = reader.Item("reps")
            End If
            exCount += 1 'increment exCount and loop to end of recordset.
        End While
        ' The reader is closed before the connection, and both are closed before the message box
        ' and the box filling below.
        reader.Close()
        conn.Close()

        'Catch a nada entry
        If exCount = 1 Then
            ' No row was read. The boxes are still filled below.
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
        End If

        'OK, so the recordset may contain 0-3 records for each exercise.  Now it is time to populate the three rows of textboxes with those values.

        ' First row: 
        TextBox1.Text = CStr(SET1)
        ' Comparing the text with 0 converts it to a number, so a value of "0" is shown as an
        ' empty box. A saved line of zeros therefore autofills as blank rather than as "0".
        If TextBox1.Text = 0 Then
            TextBox1.Text = ""
        End If
        TextBox2.Text = CStr(WEIGHT1)
        If TextBox2.Text = 0 Then
            TextBox2.Text = ""
        End If
        TextBox3.Text = CStr(REPS1)
        If TextBox3.Text = 0 Then
            TextBox3.Text = ""
        End If

        ' Second row:
        TextBox4b.Text = CStr(SET2)
        ' Line two: a set, weight or reps value of 0 is left blank, the same as on line one.
        If TextBox4b.Text = 0 Then
            TextBox4b.Text = ""
        End If
        TextBox5.Text = CStr(WEIGHT2)
        If TextBox5.Text = 0 Then
            TextBox5.Text = ""
        End If
        TextBox6.Text = CStr(REPS2)
        If TextBox6.Text = 0 Then
            TextBox6.Text = ""
        End If

        'Third row:
        TextBox7b.Text = CStr(SET3)
        ' Line three: same zero-to-blank rule. This line is filled from the first row read, which
        ' is the last row inserted.
        If TextBox7b.Text = 0 Then
            TextBox7b.Text = ""
        End If
        TextBox8.Text = CStr(WEIGHT3)
        If TextBox8.Text = 0 Then
            TextBox8.Text = ""
        End If
        TextBox9.Text = CStr(REPS3)
        If TextBox9.Text = 0 Then
            TextBox9.Text = ""
        End If

    End Sub 'End autofill routine

End Class
