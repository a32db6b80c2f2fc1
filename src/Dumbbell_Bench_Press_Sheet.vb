' Records three sets of the dumbbell bench press in a three-by-three grid of text boxes, where
' each row holds a set number, a weight and a rep count, and stores them as rows of the
' Workout_ppc table in a SQL Server Compact file under \My Documents. An on-screen keypad of
' clickable pictures drives the grid: digit pictures append to whichever box has focus, a clear
' picture empties one box or, pressed twice in a row, the whole grid, and a next picture moves
' focus round the grid. The save picture makes sure the database and table exist, inserts one row
' per grid line with today's date, then resets the grid. Checking the box runs autofill, which
' reads the newest saved rows for this exercise back into the grid, and the next change of the box
' clears it again. Several counters shared by these handlers record the previous action, so what a
' press does can depend on the press before it.
Imports System.Data.SqlServerCe


''' <summary>
''' Form for one exercise; all of its state lives in private fields, and every handler works on the
''' same nine text boxes, numbered 1, 2, 3, 4b, 5, 6, 7b, 8, 9 from the top left, row by row.
''' </summary>
Public Class Dumbbell_Bench_Press_Sheet
    ''' <summary>
    ''' Numeric copy of each text box, kept in step by the digit, clear, save and checkbox handlers;
    ''' a blank box is held as 0.
    ''' </summary>
    Private textbox1Value, textbox2Value, textbox3Value, textbox4bValue, textbox5Value, textbox6Value, _
        textbox7bValue, textbox8Value, textbox9Value As Int32
    ''' <summary>
    ''' Set to 1 only by a single-box clear; any digit press or any box gaining focus sets it back
    ''' to 0, so a full-grid clear needs two clear presses with nothing in between.
    ''' </summary>
    Private clrcounter As Integer = 0
    ''' <summary>
    ''' Set to 1 while a save is running and back to 0 when it ends or fails, so a save press that
    ''' arrives while it is 1 does nothing.
    ''' </summary>
    Private savecounter As Integer = 0
    ''' <summary>
    ''' Written into every inserted row; the save handler assigns it a fixed value.
    ''' </summary>
    Private user_name As String
    ''' <summary>
    ''' Set by the save handler and used for all three inserted rows of one save.
    ''' </summary>
    Private workout_date As Date
    Private thisexercise As String
    ''' <summary>
    ''' These nine fields are the values handed to the three insert commands, filled from the grid
    ''' just before saving: grid row 1 gives exSet1, exWeight1 and exReps1, and so on down.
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
    ''' Decides what the next checkbox change does: 0 runs autofill and moves it to 1, 1 clears the
    ''' grid and moves it back to 0. It follows this count, not the checked state of the box.
    ''' </summary>
    Private checkboxcounter As Integer = 0

    'database variables
    Private SET1 As Int32
    ''' <summary>
    ''' Together with SET1 above, these nine values are what autofill reads back; the digit names
    ''' the grid row they fill, so SET2, WEIGHT2 and REPS2 go into boxes 4b, 5 and 6.
    ''' </summary>
    Private WEIGHT1 As Int32
    Private REPS1 As Int32
    Private SET2 As Int32
    Private WEIGHT2 As Int32
    Private REPS2 As Int32
    Private SET3 As Int32
    Private WEIGHT3 As Int32
    Private REPS3 As Int32

    ''' <summary>
    ''' InitializeComponent creates the text boxes, pictures, checkbox and menu that every handler
    ''' below uses, so it has to run before any of them.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Runs this form as the application's main form; the message loop lasts until the form is
    ''' closed, and hiding it does not end the loop.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New Dumbbell_Bench_Press_Sheet())
    End Sub

    ''' <summary>
    ''' Opens the wizard form, replacing any instance that formTracker already holds so at most one
    ''' is tracked at a time.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' With no wizard tracked, a new one is made; otherwise the old one is closed first and a
        ' new one takes its place, so the Show below always acts on a fresh form.
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        Else : formTracker.frmWorkoutWizard.Close() : formTracker.frmWorkoutWizard = New WorkoutWizard()

        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub

    ''' <summary>
    ''' The keypad handlers only change a focused box, so focusing the first box on load lets the
    ''' keypad work at once without a tap on the grid.
    ''' </summary>
    Private Sub Dumbbell_Bench_Press_Sheet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Creates the database file and its single table the first time a save is attempted; once the
    ''' file exists it returns at once.
    ''' </summary>
    Private Sub CreateDatabase()
        ' The check is on the file alone, so a file that exists without the Workout_ppc table is
        ' left as it is.
        If (System.IO.File.Exists("\My Documents\pww_dbase.sdf")) Then Exit Sub
        ' SqlCeEngine.CreateDatabase makes an empty database file at this path; the table is then
        ' added through a separate connection.
        Dim engine As New SqlCeEngine("data source=\My Documents\pww_dbase.sdf")
        engine.CreateDatabase()
        Dim conn As New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        conn.Open()
        ' exercise_id starts at 0 and grows by 1 per insert, so a higher id means a later row;
        ' autofill relies on this to put the rows of one day in insert order. The comment column
        ' is never filled by the save handler.
        Dim sqlcreate As String = "CREATE TABLE Workout_ppc " & _
                                "(exercise_id int IDENTITY(0,1) Primary Key NOT NULL," & _
                                "user_name nchar(30)," & _
                                "date datetime," & _
                                "exercise nchar(35)," & _
                                "set_number int," & _
                                "weight int," & _
                                "reps int," & _
                                "comment nchar(255))"
        ' The CREATE statement is plain SQL text with no parameters, so CommandType.Text is used
        ' with ExecuteNonQuery.
        Dim comm As New SqlCeCommand(sqlcreate, conn)
        comm.CommandType = CommandType.Text
        comm.ExecuteNonQuery()
        ' The connection is opened and closed within this method, so the save handler opens its
        ' own connection afterwards.
        conn.Close()
    End Sub

    ''' <summary>
    ''' Digit 1 key. Of the nine boxes only a focused one is changed: the digit is appended to its
    ''' text and the new number is copied into the matching value field. The handler relies on the
    ''' box keeping focus while the picture is clicked.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' A digit press cancels a pending full-grid clear.
        clrcounter = 0
        If TextBox1.Focused = True Then
            ' An empty box becomes "1"; a box holding "12" becomes "121".
            TextBox1.Text = TextBox1.Text & "1"
            'Validate Integer Entry
            If (TextBox1.Text) > 10000 Then
                ' Any number above 10000 starts over with the pressed digit alone. For example
                ' "1000" followed by 1 gives "10001", which is above 10000, so the box shows "1".
                ' "10000" itself is kept, since the test is strictly greater.
                TextBox1.Text = "1"
            End If
            ' The text is converted to Int32 here by implicit conversion, so a box showing "05"
            ' holds the value 5.
            textbox1Value = TextBox1.Text
        End If

        ' The same append, limit and copy steps repeat for each remaining box in grid order; at
        ' most one of these blocks changes anything, since only the focused box passes its test.
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "1"
            'Validate Integer Entry
            If (TextBox2.Text) > 10000 Then
                TextBox2.Text = "1"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "1"
            'Validate Integer Entry
            If (TextBox3.Text) > 10000 Then
                TextBox3.Text = "1"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "1"
            'Validate Integer Entry
            If (TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "1"
            End If
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "1"
            'Validate Integer Entry
            If (TextBox5.Text) > 10000 Then
                TextBox5.Text = "1"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "1"
            'Validate Integer Entry
            If (TextBox6.Text) > 10000 Then
                TextBox6.Text = "1"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "1"
            'Validate Integer Entry
            If (TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "1"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "1"
            'Validate Integer Entry
            If (TextBox8.Text) > 10000 Then
                TextBox8.Text = "1"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "1"
            'Validate Integer Entry
            If (TextBox9.Text) > 10000 Then
                TextBox9.Text = "1"
            End If
            textbox9Value = TextBox9.Text
        End If

    End Sub

    ''' <summary>
    ''' Digit 2 key; works as the digit 1 key does, appending "2" to the focused box and starting
    ''' over at "2" when the number passes 10000.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "2"
            'Validate Integer Entry
            If (TextBox1.Text) > 10000 Then
                TextBox1.Text = "2"
            End If
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "2"
            'Validate Integer Entry
            If (TextBox2.Text) > 10000 Then
                TextBox2.Text = "2"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "2"
            'Validate Integer Entry
            If (TextBox3.Text) > 10000 Then
                TextBox3.Text = "2"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "2"
            'Validate Integer Entry
            If (TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "2"
            End If
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "2"
            'Validate Integer Entry
            If (TextBox5.Text) > 10000 Then
                TextBox5.Text = "2"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "2"
            'Validate Integer Entry
            If (TextBox6.Text) > 10000 Then
                TextBox6.Text = "2"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "2"
            'Validate Integer Entry
            If (TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "2"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "2"
            'Validate Integer Entry
            If (TextBox8.Text) > 10000 Then
                TextBox8.Text = "2"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "2"
            'Validate Integer Entry
            If (TextBox9.Text) > 10000 Then
                TextBox9.Text = "2"
            End If
            textbox9Value = TextBox9.Text
        End If

    End Sub

    ''' <summary>
    ''' Digit 3 key; works as the digit 1 key does, with "3" as the appended and restart digit.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "3"
            'Validate Integer Entry
            If (TextBox1.Text) > 10000 Then
                TextBox1.Text = "3"
            End If
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "3"
            'Validate Integer Entry
            If (TextBox2.Text) > 10000 Then
                TextBox2.Text = "3"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "3"
            'Validate Integer Entry
            If (TextBox3.Text) > 10000 Then
                TextBox3.Text = "3"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "3"
            'Validate Integer Entry
            If (TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "3"
            End If
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "3"
            'Validate Integer Entry
            If (TextBox5.Text) > 10000 Then
                TextBox5.Text = "3"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "3"
            'Validate Integer Entry
            If (TextBox6.Text) > 10000 Then
                TextBox6.Text = "3"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "3"
            'Validate Integer Entry
            If (TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "3"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "3"
            'Validate Integer Entry
            If (TextBox8.Text) > 10000 Then
                TextBox8.Text = "3"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "3"
            'Validate Integer Entry
            If (TextBox9.Text) > 10000 Then
                TextBox9.Text = "3"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit 4 key; works as the digit 1 key does, with "4" as the appended and restart digit.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "4"
            'Validate Integer Entry
            If (TextBox1.Text) > 10000 Then
                TextBox1.Text = "4"
            End If
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "4"
            'Validate Integer Entry
            If (TextBox2.Text) > 10000 Then
                TextBox2.Text = "4"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "4"
            'Validate Integer Entry
            If (TextBox3.Text) > 10000 Then
                TextBox3.Text = "4"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "4"
            'Validate Integer Entry
            If (TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "4"
            End If
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "4"
            'Validate Integer Entry
            If (TextBox5.Text) > 10000 Then
                TextBox5.Text = "4"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "4"
            'Validate Integer Entry
            If (TextBox6.Text) > 10000 Then
                TextBox6.Text = "4"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "4"
            'Validate Integer Entry
            If (TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "4"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "4"
            'Validate Integer Entry
            If (TextBox8.Text) > 10000 Then
                TextBox8.Text = "4"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "4"
            'Validate Integer Entry
            If (TextBox9.Text) > 10000 Then
                TextBox9.Text = "4"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit 5 key; works as the digit 1 key does. For example "9999" followed by 5 gives "99995",
    ''' which is above 10000, so the box shows "5".
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "5"
            'Validate Integer Entry
            If (TextBox1.Text) > 10000 Then
                TextBox1.Text = "5"
            End If
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "5"
            'Validate Integer Entry
            If (TextBox2.Text) > 10000 Then
                TextBox2.Text = "5"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "5"
            'Validate Integer Entry
            If (TextBox3.Text) > 10000 Then
                TextBox3.Text = "5"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "5"
            'Validate Integer Entry
            If (TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "5"
            End If
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "5"
            'Validate Integer Entry
            If (TextBox5.Text) > 10000 Then
                TextBox5.Text = "5"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "5"
            'Validate Integer Entry
            If (TextBox6.Text) > 10000 Then
                TextBox6.Text = "5"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "5"
            'Validate Integer Entry
            If (TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "5"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "5"
            'Validate Integer Entry
            If (TextBox8.Text) > 10000 Then
                TextBox8.Text = "5"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "5"
            'Validate Integer Entry
            If (TextBox9.Text) > 10000 Then
                TextBox9.Text = "5"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit 6 key; works as the digit 1 key does, with "6" as the appended and restart digit.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "6"
            'Validate Integer Entry
            If (TextBox1.Text) > 10000 Then
                TextBox1.Text = "6"
            End If
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "6"
            'Validate Integer Entry
            If (TextBox2.Text) > 10000 Then
                TextBox2.Text = "6"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "6"
            'Validate Integer Entry
            If (TextBox3.Text) > 10000 Then
                TextBox3.Text = "6"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "6"
            'Validate Integer Entry
            If (TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "6"
            End If
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "6"
            'Validate Integer Entry
            If (TextBox5.Text) > 10000 Then
                TextBox5.Text = "6"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "6"
            'Validate Integer Entry
            If (TextBox6.Text) > 10000 Then
                TextBox6.Text = "6"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "6"
            'Validate Integer Entry
            If (TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "6"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "6"
            'Validate Integer Entry
            If (TextBox8.Text) > 10000 Then
                TextBox8.Text = "6"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "6"
            'Validate Integer Entry
            If (TextBox9.Text) > 10000 Then
                TextBox9.Text = "6"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit 7 key; works as the digit 1 key does, with "7" as the appended and restart digit.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "7"
            'Validate Integer Entry
            If (TextBox1.Text) > 10000 Then
                TextBox1.Text = "7"
            End If
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "7"
            'Validate Integer Entry
            If (TextBox2.Text) > 10000 Then
                TextBox2.Text = "7"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "7"
            'Validate Integer Entry
            If (TextBox3.Text) > 10000 Then
                TextBox3.Text = "7"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "7"
            'Validate Integer Entry
            If (TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "7"
            End If
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "7"
            'Validate Integer Entry
            If (TextBox5.Text) > 10000 Then
                TextBox5.Text = "7"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "7"
            'Validate Integer Entry
            If (TextBox6.Text) > 10000 Then
                TextBox6.Text = "7"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "7"
            'Validate Integer Entry
            If (TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "7"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "7"
            'Validate Integer Entry
            If (TextBox8.Text) > 10000 Then
                TextBox8.Text = "7"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "7"
            'Validate Integer Entry
            If (TextBox9.Text) > 10000 Then
                TextBox9.Text = "7"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit 8 key; works as the digit 1 key does, with "8" as the appended and restart digit.
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "8"
            'Validate Integer Entry
            If (TextBox1.Text) > 10000 Then
                TextBox1.Text = "8"
            End If
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "8"
            'Validate Integer Entry
            If (TextBox2.Text) > 10000 Then
                TextBox2.Text = "8"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "8"
            'Validate Integer Entry
            If (TextBox3.Text) > 10000 Then
                TextBox3.Text = "8"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "8"
            'Validate Integer Entry
            If (TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "8"
            End If
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "8"
            'Validate Integer Entry
            If (TextBox5.Text) > 10000 Then
                TextBox5.Text = "8"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "8"
            'Validate Integer Entry
            If (TextBox6.Text) > 10000 Then
                TextBox6.Text = "8"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "8"
            'Validate Integer Entry
            If (TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "8"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "8"
            'Validate Integer Entry
            If (TextBox8.Text) > 10000 Then
                TextBox8.Text = "8"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "8"
            'Validate Integer Entry
            If (TextBox9.Text) > 10000 Then
                TextBox9.Text = "8"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit 9 key; works as the digit 1 key does, with "9" as the appended and restart digit.
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "9"
            'Validate Integer Entry
            If (TextBox1.Text) > 10000 Then
                TextBox1.Text = "9"
            End If
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "9"
            'Validate Integer Entry
            If (TextBox2.Text) > 10000 Then
                TextBox2.Text = "9"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "9"
            'Validate Integer Entry
            If (TextBox3.Text) > 10000 Then
                TextBox3.Text = "9"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "9"
            'Validate Integer Entry
            If (TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "9"
            End If
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "9"
            'Validate Integer Entry
            If (TextBox5.Text) > 10000 Then
                TextBox5.Text = "9"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "9"
            'Validate Integer Entry
            If (TextBox6.Text) > 10000 Then
                TextBox6.Text = "9"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "9"
            'Validate Integer Entry
            If (TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "9"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "9"
            'Validate Integer Entry
            If (TextBox8.Text) > 10000 Then
                TextBox8.Text = "9"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "9"
            'Validate Integer Entry
            If (TextBox9.Text) > 10000 Then
                TextBox9.Text = "9"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit 0 key; works as the digit 1 key does. An empty box becomes "0" and holds the value 0;
    ''' "1000" becomes "10000" and is kept, while "10000" followed by 0 gives "100000", which starts
    ''' over as "0".
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "0"
            'Validate Integer Entry
            If (TextBox1.Text) > 10000 Then
                TextBox1.Text = "0"
            End If
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "0"
            'Validate Integer Entry
            If (TextBox2.Text) > 10000 Then
                TextBox2.Text = "0"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "0"
            'Validate Integer Entry
            If (TextBox3.Text) > 10000 Then
                TextBox3.Text = "0"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "0"
            'Validate Integer Entry
            If (TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "0"
            End If
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "0"
            'Validate Integer Entry
            If (TextBox5.Text) > 10000 Then
                TextBox5.Text = "0"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "0"
            'Validate Integer Entry
            If (TextBox6.Text) > 10000 Then
                TextBox6.Text = "0"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "0"
            'Validate Integer Entry
            If (TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "0"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "0"
            'Validate Integer Entry
            If (TextBox8.Text) > 10000 Then
                TextBox8.Text = "0"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "0"
            'Validate Integer Entry
            If (TextBox9.Text) > 10000 Then
                TextBox9.Text = "0"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Clear key with two stages: a press with a box focused empties only that box and arms
    ''' clrcounter; a second press right after it, with no digit or focus change in between, empties
    ''' all nine boxes and their values.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        ' clrcounter is 1 only when the previous action was a single-box clear, since every digit
        ' handler and every GotFocus handler sets it to 0.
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
            ' Focus goes back to the first box so the keypad has a target after the whole grid is
            ' emptied.
            TextBox1.Focus()
        End If

        ' Single-box stage: the focused box and its value are zeroed, and clrcounter is set so
        ' that the next clear press empties the whole grid.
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
    ''' Moving focus to another box cancels a pending full-grid clear; the other eight GotFocus
    ''' handlers below do the same for their boxes.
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

    ''' <summary>
    ''' The last box in the grid follows the same rule, so no box can carry an armed clear over to
    ''' another.
    ''' </summary>
    Private Sub TextBox9_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox9.GotFocus
        clrcounter = 0
    End Sub

    ''' <summary>
    ''' Next key: moves focus one box forward in grid order (1, 2, 3, 4b, 5, 6, 7b, 8, 9) and wraps
    ''' from the last box back to the first.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' After Focus() the newly focused box passes its own test further down, so without doOnce
        ' one press would run through every later box; for example a press in box 1 would end in
        ' box 1 again after a full circle.
        Dim doOnce As Integer = 0
        If TextBox1.Focused And doOnce = 0 Then
            TextBox2.Focus()
            doOnce = 1
        End If

        If TextBox2.Focused And doOnce = 0 Then
            TextBox3.Focus()
            doOnce = 1
        End If

        If TextBox3.Focused And doOnce = 0 Then
            TextBox4b.Focus()
            doOnce = 1
        End If

        If TextBox4b.Focused And doOnce = 0 Then
            TextBox5.Focus()
            doOnce = 1
        End If

        If TextBox5.Focused And doOnce = 0 Then
            TextBox6.Focus()
            doOnce = 1
        End If

        If TextBox6.Focused And doOnce = 0 Then
            TextBox7b.Focus()
            doOnce = 1
        End If

        If TextBox7b.Focused And doOnce = 0 Then
            TextBox8.Focus()
            doOnce = 1
        End If

        If TextBox8.Focused And doOnce = 0 Then
            TextBox9.Focus()
            doOnce = 1
        End If

        ' Wrap-around from the last box back to the first; with no box focused, none of these
        ' blocks runs and the press does nothing.
        If TextBox9.Focused And doOnce = 0 Then
            TextBox1.Focus()
            doOnce = 1
        End If
    End Sub

    ''' <summary>
    ''' Save key: stores the three grid rows as three table rows for today, then asks whether more
    ''' sets follow and resets the grid either way.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click


        ' Runs before each save so the database file and table exist before the inserts; once the
        ' file exists it returns at once.
        CreateDatabase()

        ' Skips the whole save while a previous save has not yet reset savecounter.
        If savecounter = 0 Then

            savecounter = 1
            ' Blank boxes are saved as 0; the implicit conversion shows them as "0" until the grid
            ' is reset below. Autofill turns these zeros back into blank boxes.
            If TextBox1.Text = "" Then TextBox1.Text = 0
            If TextBox2.Text = "" Then TextBox2.Text = 0
            If TextBox3.Text = "" Then TextBox3.Text = 0
            If TextBox4b.Text = "" Then TextBox4b.Text = 0
            If TextBox5.Text = "" Then TextBox5.Text = 0
            If TextBox6.Text = "" Then TextBox6.Text = 0
            If TextBox7b.Text = "" Then TextBox7b.Text = 0
            If TextBox8.Text = "" Then TextBox8.Text = 0
            If TextBox9.Text = "" Then TextBox9.Text = 0
            ' Every box now holds digits, so these conversions to Int32 cannot meet an empty
            ' string.
            textbox1Value = TextBox1.Text
            textbox2Value = TextBox2.Text
            textbox3Value = TextBox3.Text
            textbox4bValue = TextBox4b.Text
            textbox5Value = TextBox5.Text
            textbox6Value = TextBox6.Text
            textbox7bValue = TextBox7b.Text
            textbox8Value = TextBox8.Text
            textbox9Value = TextBox9.Text


            ' Grid row 1 (boxes 1 to 3) gives the first inserted row, row 2 (4b, 5, 6) the second,
            ' row 3 (7b, 8, 9) the third. The same assignments are made again just below.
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

            ' Date.Today has no time part, so all rows saved on one day share an identical date.
            ' Within that day, autofill tells saves apart by row order.
            workout_date = Date.Today

            '******************************************************
            ' Insert statement
            '******************************************************
            Dim result As MsgBoxResult

            ' Copy of the date that is not read again in this method.
            Dim workout_date_holder As Date = workout_date
            ' Each row saved from this form carries this same user name.
            user_name = "xxx"
            ' Must match the text autofill filters on exactly, or saved rows will not be found
            ' there.
            thisexercise = "Dumbbell Bench Press"

            'Insert  single Entry
            'Declarations 
            Dim connection As SqlCeConnection = Nothing

            ' All three inserts share one connection; each runs as its own statement with no
            ' transaction, so a failure on the second or third insert leaves the rows already
            ' written in the table.
            Try
                connection = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")

                ' Three separate commands each get their own parameter collection, which avoids
                ' reusing names already added to one command.
                Dim command1 As SqlCeCommand = connection.CreateCommand
                Dim command2 As SqlCeCommand = connection.CreateCommand
                Dim command3 As SqlCeCommand = connection.CreateCommand


                ' The ? markers are filled in the order the parameters are added below, so that
                ' order must match the column list.
                command1.CommandText = "Insert Into workout_ppc" & _
                            "(user_name,date,exercise,set_number,weight,reps) " & _
                            "Values (?,?,?,?,?,?)"


                ' Add parameters
                command1.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                command1.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                command1.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                command1.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                command1.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                command1.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                ' Values are set by parameter name on the collection; the date has no time part,
                ' so all three rows of one save share one date value and differ only in
                ' exercise_id.
                command1.Parameters("user_name").Value = user_name
                command1.Parameters("date").Value = workout_date
                command1.Parameters("exercise").Value = thisexercise
                command1.Parameters("set_number").Value = exSet1
                command1.Parameters("weight").Value = exWeight1
                command1.Parameters("reps").Value = exReps1

                ' OPEN Connection 
                connection.Open()

                'ExecuteNonQuery applies to the reference to the command object you send it, (command.)  More appropriate for UPDATE or INSERT sql commands 
                command1.ExecuteNonQuery()
                ''

                'Set 2
                ''
                command2.CommandText = "Insert Into workout_ppc" & _
                           "(user_name,date,exercise,set_number,weight,reps) " & _
                           "Values (?,?,?,?,?,?)"


                ' Add parameters
                command2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                command2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                command2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                command2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                command2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                command2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                command2.Parameters("user_name").Value = user_name
                command2.Parameters("date").Value = workout_date
                command2.Parameters("exercise").Value = thisexercise
                command2.Parameters("set_number").Value = exSet2
                command2.Parameters("weight").Value = exWeight2
                command2.Parameters("reps").Value = exReps2

                ' Second grid row, inserted after the first, so it gets the next exercise_id.
                command2.ExecuteNonQuery()

                'set3
                command3.CommandText = "Insert Into workout_ppc" & _
                      "(user_name,date,exercise,set_number,weight,reps) " & _
                      "Values (?,?,?,?,?,?)"


                ' Add parameters
                command3.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                command3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                command3.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                command3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                command3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                command3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                command3.Parameters("user_name").Value = user_name
                command3.Parameters("date").Value = workout_date
                command3.Parameters("exercise").Value = thisexercise
                command3.Parameters("set_number").Value = exSet3
                command3.Parameters("weight").Value = exWeight3
                command3.Parameters("reps").Value = exReps3

                ' Third grid row, inserted last and so given the highest exercise_id of this save;
                ' autofill reads it first.
                command3.ExecuteNonQuery()

            Catch sqlcee As SqlCeException
                ' Only SqlCeException is caught here; the message names the exercise and passes on
                ' the engine's text.
                MsgBox("Your " & thisexercise & " sets could not be saved. " & sqlcee.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                ' Re-enables saving so the user can press save again; Exit Sub still runs the
                ' Finally block below, so the connection is closed.
                savecounter = 0
                Exit Sub
            Finally
                ' The connection is only closed when it is open, since a failure before Open would
                ' leave it closed.
                If connection.State = ConnectionState.Open Then
                    connection.Close()
                End If
            End Try
            ' Reached only after all three inserts succeed; the answer decides whether the form
            ' stays up for more sets or is hidden.
            result = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")
            If result = MsgBoxResult.Yes Then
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
                ' If the box was checked, unchecking it raises CheckStateChanged, which, with
                ' checkboxcounter at 1, clears the grid again and resets that counter to 0, so the
                ' next check runs autofill again. An already unchecked box raises no event.
                CheckBox1.CheckState = CheckState.Unchecked
                TextBox1.Focus()


            End If

            ' The No branch clears the grid the same way and then hides the form rather than
            ' closing it, so the form object and its fields remain.
            If result = MsgBoxResult.No Then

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
                ' Hide keeps the instance alive; the Application.Run loop in Main continues while
                ' the form is hidden.
                Me.Hide()
            End If

            'End workout or enter more sets for this exercise?
            savecounter = 0
            '**********************************************
            'End Insert statement
            '**********************************************

        End If
    End Sub

    ''' <summary>
    ''' Toggles between autofill and an empty grid on each change of the checkbox, driven by
    ''' checkboxcounter rather than by whether the box is now checked.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        '****************************************************************
        'Call autofill routine
        '****************************************************************


        If checkboxcounter = 0 Then
            ' First change: fill the grid from the newest save for this exercise, then arm the
            ' clear branch for the next change.
            autofill()
            checkboxcounter = checkboxcounter + 1
        Else
            ' Second change: empty every box and value and return focus to the first box so keypad
            ' entry can start again.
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
            ' Back to 0 so the next change runs autofill again.
            checkboxcounter = 0
        End If

    End Sub

    ''' <summary>
    ''' Loads the three lines of the last save for this exercise into the three grid rows.
    ''' Zeros are shown as blank boxes.
    ''' </summary>
    Public Sub autofill()


        Dim Cmd As SqlCeCommand
        Dim Con As SqlCeConnection
        Dim RS As SqlCeDataReader = Nothing
        ' 1-based position of the current reader row. Rows 1 to 3 fill grid rows 3 to 1.
        Dim holder As Int32 = 1
        ' The filter value must equal the exercise text that the save handler writes.
        thisexercise = "Dumbbell Bench Press"
        ' All nine read-back slots start at 0, so any grid row the reader does not reach comes out
        ' blank.
        SET1 = 0
        WEIGHT1 = 0
        REPS1 = 0
        SET2 = 0
        WEIGHT2 = 0
        REPS2 = 0
        SET3 = 0
        WEIGHT3 = 0
        REPS3 = 0
        ' Boxes are emptied before the query, so if reading throws the grid stays blank; the value
        ' fields are not reset here.
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""


        ' Con.Open runs outside the Try below, so a failure to open the connection leaves this
        ' method before Finally is set up.
        Con = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        Con.Open()

        Dim sqlds As String
        ' Within one date, rows come newest insert first, so the first three rows are the last
        ' save, its third line first. The 0, 0, 0 rows saved from blank lines are read too, so
        ' blank lines come back blank.
        sqlds = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        sqlds = sqlds & "(exercise = ?"
        ' For example, if one day holds ids 3, 4, 5 from a first save and 6, 7, 8 from a second,
        ' the rows come back as 8, 7, 6, 5, 4, 3.
        sqlds = sqlds & ") " & " ORDER BY date DESC,exercise_id DESC"

        ' The exercise name is passed as a parameter, the first ? in the WHERE clause.
        Cmd = New SqlCeCommand(sqlds, Con)
        Cmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        ' Typed as NChar(35) to match the column width used when the table was created.
        Cmd.Parameters("exercise").Value = thisexercise
        ' The reader is read to the end of the newest date even after the third row; a row of an
        ' older date ends the loop. Only the first three rows are used.
        Dim lastDate As Date
        Try
        ' Each Read moves to the next row; the counter holder, not the reader, records which grid
        ' row the current row fills.
        RS = Cmd.ExecuteReader()
        While RS.Read
            ' The first row fixes lastDate, so this test only compares later rows against the
            ' newest date. In the example above every row has the same date, so the loop reads all
            ' six and holder ends at 7.
            If holder > 1 AndAlso CDate(RS("date")) <> lastDate Then Exit While
            ' Third row read is the first line of that save (id 6 in the example), so it fills
            ' grid row 1.
            If holder = 3 Then
                SET1 = RS("set_number")
                WEIGHT1 = RS("weight")
                REPS1 = RS("reps")
            End If
            ' Second row read is the middle line of that save (id 7 in the example) and fills grid
            ' row 2.
            If holder = 2 Then
                SET2 = RS("set_number")
                WEIGHT2 = RS("weight")
                REPS2 = RS("reps")
            End If
            ' First row read is the last line of the newest save (id 8 in the example); it also
            ' sets lastDate, used by the date test above.
            If holder = 1 Then
                lastDate = CDate(RS("date"))
                SET3 = RS("set_number")
                WEIGHT3 = RS("weight")
                REPS3 = RS("reps")
            End If

            ' holder still grows past 3 so that the date test keeps applying to later rows; only
            ' holder values 1 to 3 store anything.
            holder = holder + 1

        End While
        Finally
            ' RS stays Nothing if ExecuteReader throws, so it is closed only when it was created;
            ' the connection is closed in both cases.
            If RS IsNot Nothing Then RS.Close()
            Con.Close()
        End Try

        ' SET1 to REPS3 are set to 0 above, and only slots reached by the reader are overwritten.
        ' This message shows only when the reader returned no rows.
        If holder = 1 Then
            ' With no rows read, all nine slots are still 0, so the grid below ends up blank after
            ' this message.
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
        End If


        ' Int32 to text by implicit conversion, then the comparison with 0 converts the text back
        ' to a number, so "0" becomes an empty box while "10" stays.
        TextBox1.Text = SET1
        If TextBox1.Text = 0 Then TextBox1.Text = ""

        TextBox2.Text = WEIGHT1
        If TextBox2.Text = 0 Then TextBox2.Text = ""

        TextBox3.Text = REPS1
        If TextBox3.Text = 0 Then TextBox3.Text = ""

        ' Grid row 2 takes the second row read back, in the same box order of set, weight and
        ' reps.
        TextBox4b.Text = SET2
        If TextBox4b.Text = 0 Then TextBox4b.Text = ""

        TextBox5.Text = WEIGHT2
        If TextBox5.Text = 0 Then TextBox5.Text = ""

        TextBox6.Text = REPS2
        If TextBox6.Text = 0 Then TextBox6.Text = ""

        ' Grid row 3 takes the first row read back, the last line of the newest save.
        TextBox7b.Text = SET3
        If TextBox7b.Text = 0 Then TextBox7b.Text = ""

        TextBox8.Text = WEIGHT3
        If TextBox8.Text = 0 Then TextBox8.Text = ""

        TextBox9.Text = REPS3
        If TextBox9.Text = 0 Then TextBox9.Text = ""
    End Sub


End Class
