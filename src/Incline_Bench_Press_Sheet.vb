' A keypad-driven sheet for recording up to three sets of one exercise in a local SQL Server
' Compact database file. Picture boxes act as digit, clear, next-field and save keys, and each key
' works on whichever of the nine text boxes has focus. The boxes form three rows of set number,
' weight and reps. Save makes sure the database and table exist, inserts three rows dated today,
' then clears the sheet and either stays open or hides the form. The check box alternates between
' loading the newest day's rows back into the boxes and clearing them. The fields clrcounter,
' savecounter and checkboxcounter carry state from one click handler to the next.
Imports System.Data
Imports System.Data.SqlServerCe.SqlCeDataReader
Imports System.Data.SqlServerCe
Imports System.Data.SqlServerCe.SqlCeConnection
Imports System
Imports Microsoft.VisualBasic
Imports System.Math
Imports System.Data.SqlTypes
Imports System.IO

Partial Public Class Incline_Bench_Press_Sheet

    ''' <summary>
    ''' Integer copies of the nine boxes, kept up to date by the keypad and clear handlers and read
    ''' again from the box text when saving. Boxes 1 to 3 are the first row, 4b to 6 the second and
    ''' 7b to 9 the third, each row holding set number, weight and reps in that order.
    ''' </summary>
    Dim textbox1Value, textbox2Value, textbox3Value, textbox4bValue, textbox5Value, textbox6Value, textbox7bValue  _
     , textbox8Value, textbox9Value As Integer
    ''' <summary>
    ''' Set to 1 only by a clear press that found a focused box. Any digit press or any box gaining
    ''' focus sets it back to 0, so only a second clear pressed straight after the first wipes all
    ''' nine boxes.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' Set to 1 while a save runs. It returns to 0 after the confirmation message, or when an
    ''' insert fails with an SqlCeException. The save body is skipped while it is 1.
    ''' </summary>
    Dim savecounter As Integer = 0
    Dim user_name As String
    ''' <summary>
    ''' Holds the current day with no time of day, so that every save made on one day stores the
    ''' same date value.
    ''' </summary>
    Dim workout_date As System.DateTime
    Dim thisexercise As String
    ''' <summary>
    ''' Row values handed to the three inserts: set, weight and reps N come from the three boxes of
    ''' row N.
    ''' </summary>
    Dim exSet1, exWeight1, exReps1, exSet2, exWeight2, exReps2, exSet3, exWeight3, exReps3 As Integer
    ''' <summary>
    ''' Counts check box changes, modulo 2. When it is 0 the next change loads the last save; when
    ''' it is 1 the next change clears the boxes.
    ''' </summary>
    Dim checkboxcounter As Integer = 0
    ''' <summary>
    ''' The last save's three rows read by autofill, in the same row order as the boxes.
    ''' </summary>
    Dim SET1, WEIGHT1, REPS1, SET2, WEIGHT2, REPS2, SET3, WEIGHT3, REPS3 As Integer

    ''' <summary>
    ''' Runs the designer's InitializeComponent so the controls exist and their event handlers are
    ''' wired before the form is used.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Replaces any existing wizard form with a new instance rather than showing the old one again,
    ''' so the shown wizard never carries over earlier state.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        If frmWorkoutWizard Is Nothing Then

            frmWorkoutWizard = New WorkoutWizard
        Else

            ' The old instance is closed before the field is overwritten, so it does not stay open
            ' alongside the new one.
            frmWorkoutWizard.Close()

            frmWorkoutWizard = New WorkoutWizard

        End If

        frmWorkoutWizard.Show()

    End Sub
    Private Sub Incline_Bench_Press_Sheet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Focuses the first row's set box at load. The keypad handlers act only on a focused box,
        ' so if no box had focus the first key presses would do nothing.
        TextBox1.Focus()

    End Sub
    ''' <summary>
    ''' Creates the database file and its one table on first use, and is called by the save handler
    ''' before every insert. Only the file's existence is checked: if the file is present, nothing
    ''' is created or changed.
    ''' </summary>
    Private Sub CreateDatabase()

        Dim conn As SqlCeConnection

        If System.IO.File.Exists("\My Documents\pww_dbase.sdf") = False Then

            ' The engine creates an empty file, and the table is then added through a separate
            ' connection opened on the new file.
            Dim engine As New SqlServerCe.SqlCeEngine("data source=\My Documents\pww_dbase.sdf")
            engine.CreateDatabase() 'create new db
            conn = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
            conn.Open()
            Dim dbComm As SqlCeCommand
            Dim strTableInfo As String
            ' IDENTITY(0,1) numbers rows from 0 upward in insert order, and autofill sorts by it
            ' to find the newest rows within a day. The nchar widths 30 and 35 match the sizes
            ' given to the insert and query parameters.
            strTableInfo = "CREATE TABLE Workout_ppc (exercise_id int IDENTITY(0,1) Primary Key NOT NULL,user_name nchar(30),date datetime,exercise nchar(35),set_number int,weight int,reps int,comment nchar(255))"
            dbComm = New SqlCeCommand(strTableInfo, conn)
            dbComm.CommandType = CommandType.Text
            dbComm.ExecuteNonQuery()
            conn.Close()

        End If

    End Sub
    ''' <summary>
    ''' Digit key 1 appends "1" to the focused box. Every digit handler has this same shape. Only
    ''' one box can be focused, so at most one block acts, and none acts if focus has left the
    ''' boxes.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

        ' A digit press ends any clear sequence, so a clear pressed afterwards empties only one
        ' box.
        clrcounter = 0 'Reset Clear Counter

        If TextBox1.Focused Then

            TextBox1.Text = TextBox1.Text + "1"

            ' Values above 10000 restart the box at the pressed digit. For example, "1000" plus
            ' "1" gives "10001", which is over the limit, so the box shows "1". Because of this
            ' limit, a box never holds more than five digits before a key is added.
            If CType(TextBox1.Text, Double) > 10000 Then TextBox1.Text = "1"

            ' The text is converted to Integer implicitly. At this point it holds only digits, and
            ' its value is at most 10000.
            textbox1Value = TextBox1.Text

        End If
        If TextBox2.Focused Then

            TextBox2.Text = TextBox2.Text + "1"

            If CType(TextBox2.Text, Double) > 10000 Then TextBox2.Text = "1"

            textbox2Value = TextBox2.Text

        End If
        If TextBox3.Focused Then

            TextBox3.Text = TextBox3.Text + "1"

            If CType(TextBox3.Text, Double) > 10000 Then TextBox3.Text = "1"

            textbox3Value = TextBox3.Text

        End If
        If TextBox4b.Focused Then

            TextBox4b.Text = TextBox4b.Text + "1"

            If CType(TextBox4b.Text, Double) > 10000 Then TextBox4b.Text = "1"

            textbox4bValue = TextBox4b.Text

        End If
        If TextBox5.Focused Then

            TextBox5.Text = TextBox5.Text + "1"

            If CType(TextBox5.Text, Double) > 10000 Then TextBox5.Text = "1"

            textbox5Value = TextBox5.Text

        End If
        If TextBox6.Focused Then

            TextBox6.Text = TextBox6.Text + "1"

            If CType(TextBox6.Text, Double) > 10000 Then TextBox6.Text = "1"

            textbox6Value = TextBox6.Text

        End If
        If TextBox7b.Focused Then

            TextBox7b.Text = TextBox7b.Text + "1"

            If CType(TextBox7b.Text, Double) > 10000 Then TextBox7b.Text = "1"

            textbox7bValue = TextBox7b.Text

        End If
        If TextBox8.Focused Then

            TextBox8.Text = TextBox8.Text + "1"

            If CType(TextBox8.Text, Double) > 10000 Then TextBox8.Text = "1"

            textbox8Value = TextBox8.Text

        End If
        If TextBox9.Focused Then

            TextBox9.Text = TextBox9.Text + "1"

            If CType(TextBox9.Text, Double) > 10000 Then TextBox9.Text = "1"

            textbox9Value = TextBox9.Text

        End If

    End Sub
    ''' <summary>
    ''' Digit key 2 works the same way: "5000" plus "2" gives "50002", which exceeds 10000, so the
    ''' box restarts at "2", while "500" plus "2" is kept as "5002".
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click

        clrcounter = 0 'Reset Clear Counter

        If TextBox1.Focused Then

            TextBox1.Text = TextBox1.Text + "2"

            If CType(TextBox1.Text, Double) > 10000 Then TextBox1.Text = "2"

            textbox1Value = TextBox1.Text

        End If
        If TextBox2.Focused Then

            TextBox2.Text = TextBox2.Text + "2"

            If CType(TextBox2.Text, Double) > 10000 Then TextBox2.Text = "2"

            textbox2Value = TextBox2.Text

        End If
        If TextBox3.Focused Then

            TextBox3.Text = TextBox3.Text + "2"

            If CType(TextBox3.Text, Double) > 10000 Then TextBox3.Text = "2"

            textbox3Value = TextBox3.Text

        End If
        If TextBox4b.Focused Then

            TextBox4b.Text = TextBox4b.Text + "2"

            If CType(TextBox4b.Text, Double) > 10000 Then TextBox4b.Text = "2"

            textbox4bValue = TextBox4b.Text

        End If
        If TextBox5.Focused Then

            TextBox5.Text = TextBox5.Text + "2"

            If CType(TextBox5.Text, Double) > 10000 Then TextBox5.Text = "2"

            textbox5Value = TextBox5.Text

        End If
        If TextBox6.Focused Then

            TextBox6.Text = TextBox6.Text + "2"

            If CType(TextBox6.Text, Double) > 10000 Then TextBox6.Text = "2"

            textbox6Value = TextBox6.Text

        End If
        If TextBox7b.Focused Then

            TextBox7b.Text = TextBox7b.Text + "2"

            If CType(TextBox7b.Text, Double) > 10000 Then TextBox7b.Text = "2"

            textbox7bValue = TextBox7b.Text

        End If
        If TextBox8.Focused Then

            TextBox8.Text = TextBox8.Text + "2"

            If CType(TextBox8.Text, Double) > 10000 Then TextBox8.Text = "2"

            textbox8Value = TextBox8.Text

        End If
        If TextBox9.Focused Then

            TextBox9.Text = TextBox9.Text + "2"

            If CType(TextBox9.Text, Double) > 10000 Then TextBox9.Text = "2"

            textbox9Value = TextBox9.Text

        End If

    End Sub
    ''' <summary>
    ''' Digit key 3: "999" plus "3" gives "9993", which is kept, while a further "3" gives "99933",
    ''' which exceeds 10000 and restarts the box at "3".
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click

        clrcounter = 0 'Reset Clear Counter

        If TextBox1.Focused Then

            TextBox1.Text = TextBox1.Text + "3"

            If CType(TextBox1.Text, Double) > 10000 Then TextBox1.Text = "3"

            textbox1Value = TextBox1.Text

        End If
        If TextBox2.Focused Then

            TextBox2.Text = TextBox2.Text + "3"

            If CType(TextBox2.Text, Double) > 10000 Then TextBox2.Text = "3"

            textbox2Value = TextBox2.Text

        End If
        If TextBox3.Focused Then

            TextBox3.Text = TextBox3.Text + "3"

            If CType(TextBox3.Text, Double) > 10000 Then TextBox3.Text = "3"

            textbox3Value = TextBox3.Text

        End If
        If TextBox4b.Focused Then

            TextBox4b.Text = TextBox4b.Text + "3"

            If CType(TextBox4b.Text, Double) > 10000 Then TextBox4b.Text = "3"

            textbox4bValue = TextBox4b.Text

        End If
        If TextBox5.Focused Then

            TextBox5.Text = TextBox5.Text + "3"

            If CType(TextBox5.Text, Double) > 10000 Then TextBox5.Text = "3"

            textbox5Value = TextBox5.Text

        End If
        If TextBox6.Focused Then

            TextBox6.Text = TextBox6.Text + "3"

            If CType(TextBox6.Text, Double) > 10000 Then TextBox6.Text = "3"

            textbox6Value = TextBox6.Text

        End If
        If TextBox7b.Focused Then

            TextBox7b.Text = TextBox7b.Text + "3"

            If CType(TextBox7b.Text, Double) > 10000 Then TextBox7b.Text = "3"

            textbox7bValue = TextBox7b.Text

        End If
        If TextBox8.Focused Then

            TextBox8.Text = TextBox8.Text + "3"

            If CType(TextBox8.Text, Double) > 10000 Then TextBox8.Text = "3"

            textbox8Value = TextBox8.Text

        End If
        If TextBox9.Focused Then

            TextBox9.Text = TextBox9.Text + "3"

            If CType(TextBox9.Text, Double) > 10000 Then TextBox9.Text = "3"

            textbox9Value = TextBox9.Text

        End If

    End Sub
    ''' <summary>
    ''' Digit key 4: for example, an empty box becomes "4" and then "45" after key 5. Any result
    ''' over 10000 restarts the box at "4".
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click

        clrcounter = 0 'Reset Clear Counter

        If TextBox1.Focused Then

            TextBox1.Text = TextBox1.Text + "4"

            If CType(TextBox1.Text, Double) > 10000 Then TextBox1.Text = "4"

            textbox1Value = TextBox1.Text

        End If
        If TextBox2.Focused Then

            TextBox2.Text = TextBox2.Text + "4"

            If CType(TextBox2.Text, Double) > 10000 Then TextBox2.Text = "4"

            textbox2Value = TextBox2.Text

        End If
        If TextBox3.Focused Then

            TextBox3.Text = TextBox3.Text + "4"

            If CType(TextBox3.Text, Double) > 10000 Then TextBox3.Text = "4"

            textbox3Value = TextBox3.Text

        End If
        If TextBox4b.Focused Then

            TextBox4b.Text = TextBox4b.Text + "4"

            If CType(TextBox4b.Text, Double) > 10000 Then TextBox4b.Text = "4"

            textbox4bValue = TextBox4b.Text

        End If
        If TextBox5.Focused Then

            TextBox5.Text = TextBox5.Text + "4"

            If CType(TextBox5.Text, Double) > 10000 Then TextBox5.Text = "4"

            textbox5Value = TextBox5.Text

        End If
        If TextBox6.Focused Then

            TextBox6.Text = TextBox6.Text + "4"

            If CType(TextBox6.Text, Double) > 10000 Then TextBox6.Text = "4"

            textbox6Value = TextBox6.Text

        End If
        If TextBox7b.Focused Then

            TextBox7b.Text = TextBox7b.Text + "4"

            If CType(TextBox7b.Text, Double) > 10000 Then TextBox7b.Text = "4"

            textbox7bValue = TextBox7b.Text

        End If
        If TextBox8.Focused Then

            TextBox8.Text = TextBox8.Text + "4"

            If CType(TextBox8.Text, Double) > 10000 Then TextBox8.Text = "4"

            textbox8Value = TextBox8.Text

        End If
        If TextBox9.Focused Then

            TextBox9.Text = TextBox9.Text + "4"

            If CType(TextBox9.Text, Double) > 10000 Then TextBox9.Text = "4"

            textbox9Value = TextBox9.Text

        End If

    End Sub
    ''' <summary>
    ''' Digit key 5: "100" plus "5" gives "1005", which is within the limit and kept unchanged.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click

        clrcounter = 0 'Reset Clear Counter

        If TextBox1.Focused Then

            TextBox1.Text = TextBox1.Text + "5"

            If CType(TextBox1.Text, Double) > 10000 Then TextBox1.Text = "5"

            textbox1Value = TextBox1.Text

        End If
        If TextBox2.Focused Then

            TextBox2.Text = TextBox2.Text + "5"

            If CType(TextBox2.Text, Double) > 10000 Then TextBox2.Text = "5"

            textbox2Value = TextBox2.Text

        End If
        If TextBox3.Focused Then

            TextBox3.Text = TextBox3.Text + "5"

            If CType(TextBox3.Text, Double) > 10000 Then TextBox3.Text = "5"

            textbox3Value = TextBox3.Text

        End If
        If TextBox4b.Focused Then

            TextBox4b.Text = TextBox4b.Text + "5"

            If CType(TextBox4b.Text, Double) > 10000 Then TextBox4b.Text = "5"

            textbox4bValue = TextBox4b.Text

        End If
        If TextBox5.Focused Then

            TextBox5.Text = TextBox5.Text + "5"

            If CType(TextBox5.Text, Double) > 10000 Then TextBox5.Text = "5"

            textbox5Value = TextBox5.Text

        End If
        If TextBox6.Focused Then

            TextBox6.Text = TextBox6.Text + "5"

            If CType(TextBox6.Text, Double) > 10000 Then TextBox6.Text = "5"

            textbox6Value = TextBox6.Text

        End If
        If TextBox7b.Focused Then

            TextBox7b.Text = TextBox7b.Text + "5"

            If CType(TextBox7b.Text, Double) > 10000 Then TextBox7b.Text = "5"

            textbox7bValue = TextBox7b.Text

        End If
        If TextBox8.Focused Then

            TextBox8.Text = TextBox8.Text + "5"

            If CType(TextBox8.Text, Double) > 10000 Then TextBox8.Text = "5"

            textbox8Value = TextBox8.Text

        End If
        If TextBox9.Focused Then

            TextBox9.Text = TextBox9.Text + "5"

            If CType(TextBox9.Text, Double) > 10000 Then TextBox9.Text = "5"

            textbox9Value = TextBox9.Text

        End If

    End Sub
    ''' <summary>
    ''' Digit key 6: the same append-then-limit steps, with "6" as the restart value when the result
    ''' would exceed 10000.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click

        clrcounter = 0 'Reset Clear Counter

        If TextBox1.Focused Then

            TextBox1.Text = TextBox1.Text + "6"

            If CType(TextBox1.Text, Double) > 10000 Then TextBox1.Text = "6"

            textbox1Value = TextBox1.Text

        End If
        If TextBox2.Focused Then

            TextBox2.Text = TextBox2.Text + "6"

            If CType(TextBox2.Text, Double) > 10000 Then TextBox2.Text = "6"

            textbox2Value = TextBox2.Text

        End If
        If TextBox3.Focused Then

            TextBox3.Text = TextBox3.Text + "6"

            If CType(TextBox3.Text, Double) > 10000 Then TextBox3.Text = "6"

            textbox3Value = TextBox3.Text

        End If
        If TextBox4b.Focused Then

            TextBox4b.Text = TextBox4b.Text + "6"

            If CType(TextBox4b.Text, Double) > 10000 Then TextBox4b.Text = "6"

            textbox4bValue = TextBox4b.Text

        End If
        If TextBox5.Focused Then

            TextBox5.Text = TextBox5.Text + "6"

            If CType(TextBox5.Text, Double) > 10000 Then TextBox5.Text = "6"

            textbox5Value = TextBox5.Text

        End If
        If TextBox6.Focused Then

            TextBox6.Text = TextBox6.Text + "6"

            If CType(TextBox6.Text, Double) > 10000 Then TextBox6.Text = "6"

            textbox6Value = TextBox6.Text

        End If
        If TextBox7b.Focused Then

            TextBox7b.Text = TextBox7b.Text + "6"

            If CType(TextBox7b.Text, Double) > 10000 Then TextBox7b.Text = "6"

            textbox7bValue = TextBox7b.Text

        End If
        If TextBox8.Focused Then

            TextBox8.Text = TextBox8.Text + "6"

            If CType(TextBox8.Text, Double) > 10000 Then TextBox8.Text = "6"

            textbox8Value = TextBox8.Text

        End If
        If TextBox9.Focused Then

            TextBox9.Text = TextBox9.Text + "6"

            If CType(TextBox9.Text, Double) > 10000 Then TextBox9.Text = "6"

            textbox9Value = TextBox9.Text

        End If

    End Sub
    ''' <summary>
    ''' Digit key 7: "2000" plus "7" gives "20007", which is over 10000, so the box restarts at "7".
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click

        clrcounter = 0 'Reset Clear Counter

        If TextBox1.Focused Then

            TextBox1.Text = TextBox1.Text + "7"

            If CType(TextBox1.Text, Double) > 10000 Then TextBox1.Text = "7"

            textbox1Value = TextBox1.Text

        End If
        If TextBox2.Focused Then

            TextBox2.Text = TextBox2.Text + "7"

            If CType(TextBox2.Text, Double) > 10000 Then TextBox2.Text = "7"

            textbox2Value = TextBox2.Text

        End If
        If TextBox3.Focused Then

            TextBox3.Text = TextBox3.Text + "7"

            If CType(TextBox3.Text, Double) > 10000 Then TextBox3.Text = "7"

            textbox3Value = TextBox3.Text

        End If
        If TextBox4b.Focused Then

            TextBox4b.Text = TextBox4b.Text + "7"

            If CType(TextBox4b.Text, Double) > 10000 Then TextBox4b.Text = "7"

            textbox4bValue = TextBox4b.Text

        End If
        If TextBox5.Focused Then

            TextBox5.Text = TextBox5.Text + "7"

            If CType(TextBox5.Text, Double) > 10000 Then TextBox5.Text = "7"

            textbox5Value = TextBox5.Text

        End If
        If TextBox6.Focused Then

            TextBox6.Text = TextBox6.Text + "7"

            If CType(TextBox6.Text, Double) > 10000 Then TextBox6.Text = "7"

            textbox6Value = TextBox6.Text

        End If
        If TextBox7b.Focused Then

            TextBox7b.Text = TextBox7b.Text + "7"

            If CType(TextBox7b.Text, Double) > 10000 Then TextBox7b.Text = "7"

            textbox7bValue = TextBox7b.Text

        End If
        If TextBox8.Focused Then

            TextBox8.Text = TextBox8.Text + "7"

            If CType(TextBox8.Text, Double) > 10000 Then TextBox8.Text = "7"

            textbox8Value = TextBox8.Text

        End If
        If TextBox9.Focused Then

            TextBox9.Text = TextBox9.Text + "7"

            If CType(TextBox9.Text, Double) > 10000 Then TextBox9.Text = "7"

            textbox9Value = TextBox9.Text

        End If

    End Sub
    ''' <summary>
    ''' Digit key 8: the same steps, with "8" appended to the focused box and used as the restart
    ''' value.
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click

        clrcounter = 0 'Reset Clear Counter

        If TextBox1.Focused Then

            TextBox1.Text = TextBox1.Text + "8"

            If CType(TextBox1.Text, Double) > 10000 Then TextBox1.Text = "8"

            textbox1Value = TextBox1.Text

        End If
        If TextBox2.Focused Then

            TextBox2.Text = TextBox2.Text + "8"

            If CType(TextBox2.Text, Double) > 10000 Then TextBox2.Text = "8"

            textbox2Value = TextBox2.Text

        End If
        If TextBox3.Focused Then

            TextBox3.Text = TextBox3.Text + "8"

            If CType(TextBox3.Text, Double) > 10000 Then TextBox3.Text = "8"

            textbox3Value = TextBox3.Text

        End If
        If TextBox4b.Focused Then

            TextBox4b.Text = TextBox4b.Text + "8"

            If CType(TextBox4b.Text, Double) > 10000 Then TextBox4b.Text = "8"

            textbox4bValue = TextBox4b.Text

        End If
        If TextBox5.Focused Then

            TextBox5.Text = TextBox5.Text + "8"

            If CType(TextBox5.Text, Double) > 10000 Then TextBox5.Text = "8"

            textbox5Value = TextBox5.Text

        End If
        If TextBox6.Focused Then

            TextBox6.Text = TextBox6.Text + "8"

            If CType(TextBox6.Text, Double) > 10000 Then TextBox6.Text = "8"

            textbox6Value = TextBox6.Text

        End If
        If TextBox7b.Focused Then

            TextBox7b.Text = TextBox7b.Text + "8"

            If CType(TextBox7b.Text, Double) > 10000 Then TextBox7b.Text = "8"

            textbox7bValue = TextBox7b.Text

        End If
        If TextBox8.Focused Then

            TextBox8.Text = TextBox8.Text + "8"

            If CType(TextBox8.Text, Double) > 10000 Then TextBox8.Text = "8"

            textbox8Value = TextBox8.Text

        End If
        If TextBox9.Focused Then

            TextBox9.Text = TextBox9.Text + "8"

            If CType(TextBox9.Text, Double) > 10000 Then TextBox9.Text = "8"

            textbox9Value = TextBox9.Text

        End If

    End Sub
    ''' <summary>
    ''' Digit key 9: "9999" plus "9" gives "99999", which is over 10000, so the box restarts at "9".
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click

        clrcounter = 0 'Reset Clear Counter

        If TextBox1.Focused Then

            TextBox1.Text = TextBox1.Text + "9"

            If CType(TextBox1.Text, Double) > 10000 Then TextBox1.Text = "9"

            textbox1Value = TextBox1.Text

        End If
        If TextBox2.Focused Then

            TextBox2.Text = TextBox2.Text + "9"

            If CType(TextBox2.Text, Double) > 10000 Then TextBox2.Text = "9"

            textbox2Value = TextBox2.Text

        End If
        If TextBox3.Focused Then

            TextBox3.Text = TextBox3.Text + "9"

            If CType(TextBox3.Text, Double) > 10000 Then TextBox3.Text = "9"

            textbox3Value = TextBox3.Text

        End If
        If TextBox4b.Focused Then

            TextBox4b.Text = TextBox4b.Text + "9"

            If CType(TextBox4b.Text, Double) > 10000 Then TextBox4b.Text = "9"

            textbox4bValue = TextBox4b.Text

        End If
        If TextBox5.Focused Then

            TextBox5.Text = TextBox5.Text + "9"

            If CType(TextBox5.Text, Double) > 10000 Then TextBox5.Text = "9"

            textbox5Value = TextBox5.Text

        End If
        If TextBox6.Focused Then

            TextBox6.Text = TextBox6.Text + "9"

            If CType(TextBox6.Text, Double) > 10000 Then TextBox6.Text = "9"

            textbox6Value = TextBox6.Text

        End If
        If TextBox7b.Focused Then

            TextBox7b.Text = TextBox7b.Text + "9"

            If CType(TextBox7b.Text, Double) > 10000 Then TextBox7b.Text = "9"

            textbox7bValue = TextBox7b.Text

        End If
        If TextBox8.Focused Then

            TextBox8.Text = TextBox8.Text + "9"

            If CType(TextBox8.Text, Double) > 10000 Then TextBox8.Text = "9"

            textbox8Value = TextBox8.Text

        End If
        If TextBox9.Focused Then

            TextBox9.Text = TextBox9.Text + "9"

            If CType(TextBox9.Text, Double) > 10000 Then TextBox9.Text = "9"

            textbox9Value = TextBox9.Text

        End If

    End Sub
    ''' <summary>
    ''' Digit key 0: "1000" plus "0" gives "10000", which is not above the limit and is kept, so
    ''' 10000 is the largest value a box can hold. One more "0" gives "100000", which restarts the
    ''' box.
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click

        clrcounter = 0 'Reset Clear Counter

        If TextBox1.Focused Then

            TextBox1.Text = TextBox1.Text + "0"

            ' Here the restart value is "0", so a box that overflows on this key shows zero, and a
            ' save stores it as zero.
            If CType(TextBox1.Text, Double) > 10000 Then TextBox1.Text = "0"

            textbox1Value = TextBox1.Text

        End If

        If TextBox2.Focused Then

            TextBox2.Text = TextBox2.Text + "0"

            If CType(TextBox2.Text, Double) > 10000 Then TextBox2.Text = "0"

            textbox2Value = TextBox2.Text

        End If
        If TextBox3.Focused Then

            TextBox3.Text = TextBox3.Text + "0"

            If CType(TextBox3.Text, Double) > 10000 Then TextBox3.Text = "0"

            textbox3Value = TextBox3.Text

        End If
        If TextBox4b.Focused Then

            TextBox4b.Text = TextBox4b.Text + "0"

            If CType(TextBox4b.Text, Double) > 10000 Then TextBox4b.Text = "0"

            textbox4bValue = TextBox4b.Text

        End If
        If TextBox5.Focused Then

            TextBox5.Text = TextBox5.Text + "0"

            If CType(TextBox5.Text, Double) > 10000 Then TextBox5.Text = "0"

            textbox5Value = TextBox5.Text

        End If
        If TextBox6.Focused Then

            TextBox6.Text = TextBox6.Text + "0"

            If CType(TextBox6.Text, Double) > 10000 Then TextBox6.Text = "0"

            textbox6Value = TextBox6.Text

        End If
        If TextBox7b.Focused Then

            TextBox7b.Text = TextBox7b.Text + "0"

            If CType(TextBox7b.Text, Double) > 10000 Then TextBox7b.Text = "0"

            textbox7bValue = TextBox7b.Text

        End If
        If TextBox8.Focused Then

            TextBox8.Text = TextBox8.Text + "0"

            If CType(TextBox8.Text, Double) > 10000 Then TextBox8.Text = "0"

            textbox8Value = TextBox8.Text

        End If
        If TextBox9.Focused Then

            TextBox9.Text = TextBox9.Text + "0"

            If CType(TextBox9.Text, Double) > 10000 Then TextBox9.Text = "0"

            textbox9Value = TextBox9.Text

        End If

    End Sub
    ''' <summary>
    ''' Clear key. The first press empties the focused box and sets clrcounter to 1. A second press,
    ''' with no digit or focus change in between, empties all nine boxes. For example, with TextBox5
    ''' focused, one press empties box 5, and a second press empties the whole sheet.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click

        ' After this full clear, the per-box checks below still run, so whichever box then has
        ' focus is emptied again and sets clrcounter back to 1.
        If clrcounter = 1 Then  'If you click the clear button twice in a row reset the clr counter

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
            ' Returns the cursor to the first box. If focus actually moves, its GotFocus handler
            ' also sets the counter to 0.
            TextBox1.Focus()

        End If

        ' If no box is focused, none of these blocks runs and clrcounter keeps the value set
        ' above.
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
    ''' Gaining focus in any box resets the clear sequence. Clearing one box, moving to another and
    ''' clearing again therefore empties only that second box instead of the whole sheet.
    ''' </summary>
    Private Sub TextBox1_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus

        clrcounter = 0 'Reset Clear Counter

    End Sub
    Private Sub TextBox2_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus

        clrcounter = 0 'Reset Clear Counter

    End Sub
    Private Sub TextBox3_focued(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.GotFocus

        clrcounter = 0 'Reset Clear Counter

    End Sub
    Private Sub TextBox4b_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4b.GotFocus

        clrcounter = 0 'Reset Clear Counter

    End Sub
    Private Sub TextBox5_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.GotFocus

        clrcounter = 0 'Reset Clear Counter

    End Sub
    Private Sub TextBox6_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox6.GotFocus

        clrcounter = 0 'Reset Clear Counter

    End Sub
    Private Sub TextBox7b_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox7b.GotFocus

        clrcounter = 0 'Reset Clear Counter

    End Sub
    Private Sub TextBox8_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox8.GotFocus

        clrcounter = 0 'Reset Clear Counter

    End Sub
    Private Sub TextBox9_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox9.GotFocus

        clrcounter = 0 'Reset Clear Counter

    End Sub
    ''' <summary>
    ''' Next-field key: moves focus one box on, in the order 1, 2, 3, 4b, 5, 6, 7b, 8, 9, and wraps
    ''' from 9 back to 1.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox11.Click

        ' test records that focus has already moved during this press. Without it, after
        ' TextBox1.Focus() runs, the following TextBox2 check could find TextBox2 focused and move
        ' again, stepping through several boxes in one press.
        Dim test As Integer = 0

        If TextBox1.Focused And test = 0 Then

            TextBox2.Focus()
            test = 1

        End If
        If TextBox2.Focused And test = 0 Then

            TextBox3.Focus()
            test = 1

        End If
        If TextBox3.Focused And test = 0 Then

            TextBox4b.Focus()
            test = 1

        End If
        If TextBox4b.Focused And test = 0 Then

            TextBox5.Focus()
            test = 1

        End If
        If TextBox5.Focused And test = 0 Then

            TextBox6.Focus()
            test = 1

        End If
        If TextBox6.Focused And test = 0 Then

            TextBox7b.Focus()
            test = 1

        End If
        If TextBox7b.Focused And test = 0 Then

            TextBox8.Focus()
            test = 1

        End If
        If TextBox8.Focused And test = 0 Then

            TextBox9.Focus()
            test = 1

        End If
        If TextBox9.Focused And test = 0 Then

            ' Wraps from the last box of the third row back to the first box of the first row.
            TextBox1.Focus()
            test = 1

        End If

    End Sub
    ''' <summary>
    ''' Save key: validates nothing beyond filling blanks, then writes one database row per sheet
    ''' row, three rows in total.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox13.Click

        ' Runs before every save so that the inserts below find both the file and the Workout_ppc
        ' table on first use.
        CreateDatabase() ' will only create db if it doesn't already exist

        ' The body runs only while savecounter is 0. It is set to 1 here, and returned to 0 after
        ' the confirmation message or when an insert fails with an SqlCeException.
        If savecounter = 0 Then

            savecounter = 1

            ' Blank boxes become "0" so that the Integer conversions below succeed and blank
            ' entries are stored as zeros; autofill later shows stored zeros as blanks. These
            ' zeros stay visible in the boxes if the save fails.
            If TextBox1.Text = "" Then TextBox1.Text = 0
            If TextBox2.Text = "" Then TextBox2.Text = 0
            If TextBox3.Text = "" Then TextBox3.Text = 0
            If TextBox4b.Text = "" Then TextBox4b.Text = 0
            If TextBox5.Text = "" Then TextBox5.Text = 0
            If TextBox6.Text = "" Then TextBox6.Text = 0
            If TextBox7b.Text = "" Then TextBox7b.Text = 0
            If TextBox8.Text = "" Then TextBox8.Text = 0
            If TextBox9.Text = "" Then TextBox9.Text = 0

            ' The values are read again from the box text rather than from the copies kept by the
            ' keypad handlers, so text placed by autofill is saved as well.
            textbox1Value = TextBox1.Text
            textbox2Value = TextBox2.Text
            textbox3Value = TextBox3.Text
            textbox4bValue = TextBox4b.Text
            textbox5Value = TextBox5.Text
            textbox6Value = TextBox6.Text
            textbox7bValue = TextBox7b.Text
            textbox8Value = TextBox8.Text
            textbox9Value = TextBox9.Text

            ' Each row of three boxes becomes one set: set number, weight and reps, in that order.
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


            ' Today's date has a time of midnight, so every save on one day shares the same date
            ' value. Autofill depends on this to group a day's rows.
            workout_date = System.DateTime.Today
            Dim result As MsgBoxResult

            Dim conn_local2 As SqlCeConnection
            Dim cmd2 As SqlCeCommand
            Dim cmd3 As SqlCeCommand
            Dim cmd4 As SqlCeCommand

            Dim newDate As System.DateTime = workout_date

            ' Every row is saved under this same fixed user name.
            user_name = "xxx"

            ' The exercise label stored with each row. Autofill filters on the same literal, so
            ' the two strings must match exactly.
            thisexercise = "Incline Bench Press"


            ' Assigned before the Try so that the Finally block reads an assigned variable.
            conn_local2 = Nothing

            ' An SqlCeException stops any remaining inserts and is reported, and the confirmation
            ' below is not shown.
            Try
                ' connect to SqlCe database directly from connect button click event
                '   note - the windows ce file must be unprotected, so no password appears in connection string
                conn_local2 = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")


                cmd2 = conn_local2.CreateCommand()
                cmd3 = conn_local2.CreateCommand()
                cmd4 = conn_local2.CreateCommand()


                ' SQL Server Compact binds "?" markers by position: values go in the order the
                ' parameters are added, so the Add order must follow the column list. The
                ' parameter names are used only to set the values.
                cmd2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " & "Values (?,?,?,?,?,?)"

                ' The sizes 30 and 35 match the nchar column widths in CreateDatabase.
                cmd2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                cmd2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                cmd2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                cmd2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                cmd2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                cmd2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))


                cmd2.Parameters("user_name").Value = user_name
                cmd2.Parameters("date").Value = workout_date
                cmd2.Parameters("exercise").Value = thisexercise
                cmd2.Parameters("set_number").Value = exSet1
                cmd2.Parameters("weight").Value = exWeight1
                cmd2.Parameters("reps").Value = exReps1
                ' The connection opens only after the first command is prepared. All three inserts
                ' run on this one connection with no transaction around them, so rows already
                ' inserted stay if a later insert fails.
                conn_local2.Open()


                cmd2.ExecuteNonQuery()

                ' The second insert writes the second row, taken from boxes 4b, 5 and 6, with the
                ' same user, date and exercise.
                cmd3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " & "Values (?,?,?,?,?,?)"

                cmd3.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                cmd3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                cmd3.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                cmd3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                cmd3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                cmd3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                cmd3.Parameters("user_name").Value = user_name
                cmd3.Parameters("date").Value = workout_date
                cmd3.Parameters("exercise").Value = thisexercise
                cmd3.Parameters("set_number").Value = exSet2
                cmd3.Parameters("weight").Value = exWeight2
                cmd3.Parameters("reps").Value = exReps2

                cmd3.ExecuteNonQuery()

                ' The third insert writes the third row, taken from boxes 7b, 8 and 9.
                cmd4.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " & "Values (?,?,?,?,?,?)"

                cmd4.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                cmd4.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                cmd4.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                cmd4.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                cmd4.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                cmd4.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                cmd4.Parameters("user_name").Value = user_name
                cmd4.Parameters("date").Value = workout_date
                cmd4.Parameters("exercise").Value = thisexercise
                cmd4.Parameters("set_number").Value = exSet3
                cmd4.Parameters("weight").Value = exWeight3
                cmd4.Parameters("reps").Value = exReps3

                cmd4.ExecuteNonQuery()


            Catch ex As SqlCeException

                ' Reports the error together with the exception's message and leaves the boxes as
                ' they are, so the user can press save again.
                MsgBox("Your " + thisexercise + " sets could not be saved. " + ex.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                ' Re-enables saving. Exit Sub still runs the Finally block, which closes the
                ' connection, and skips the confirmation and the clearing.
                savecounter = 0
                Exit Sub

            Finally

                ' The state is checked because a failure can happen before Open has run, and the
                ' connection is then not open.
                If conn_local2.State = ConnectionState.Open Then

                    ' close the connection
                    conn_local2.Close()

                End If

            End Try

            ' With YesNo only Yes or No can come back. Both answers clear the sheet; they differ
            ' only in whether the form stays visible.
            result = MsgBox("Your " + thisexercise + " sets have been saved. Will you be adding more sets for this exercise?" _
         , MsgBoxStyle.YesNo, "Workout Wizard")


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
                ' If the box was checked, unchecking it raises CheckStateChanged. With
                ' checkboxcounter at 1, that handler clears the boxes again and sets the counter
                ' to 0, so the next check runs autofill. If the box was already unchecked, nothing
                ' is raised and the counter is unchanged.
                CheckBox1.CheckState = CheckState.Unchecked
                TextBox1.Focus()

            End If

            ' On No, the sheet is cleared in the same way, and the form is then hidden instead of
            ' left open.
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
                ' The form is hidden rather than closed, so this instance and its field values
                ' remain for the next time it is shown.
                Me.Hide()

            End If

            ' Re-enables the save key for the next entry.
            savecounter = 0

        End If

    End Sub
    ''' <summary>
    ''' Alternates on checkboxcounter rather than on the Checked state. For example, a check with
    ''' the counter at 0 runs autofill and sets it to 1, and the following uncheck clears the boxes
    ''' and sets it back to 0.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged

        If checkboxcounter = 0 Then

            ' autofill has no Catch, so if it throws, for example when the database cannot be
            ' opened, the exception reaches this handler before the increment, and the counter
            ' stays at 0.
            autofill()
            checkboxcounter = checkboxcounter + 1

        Else

            ' The second change empties every box and its Integer copy, then returns focus to the
            ' first box for fresh entry.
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
    ''' Fills the nine boxes with set, weight and reps from the most recent date's saved rows for
    ''' this exercise.
    ''' </summary>
    Public Sub autofill() 'subroutine to retrieve and place last entry in the textboxes

        ' NumRecords is always one more than the number of rows read so far. It selects which
        ' sheet row the current database row fills.
        Dim NumRecords As Integer
        Dim cmd As SqlCeCommand, conn_local2 As SqlCeConnection, reader As SqlCeDataReader
        Dim sql As String
        Dim lastdate As Date

        NumRecords = 1

        thisexercise = "Incline Bench Press"

        ' The boxes are emptied and the SET fields zeroed first. If the newest day has fewer than
        ' three rows, the lines left unfilled then show blank rather than values from an earlier
        ' call.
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

        ' autofill opens the file directly without calling CreateDatabase, so it needs a save to
        ' have created the file first.
        conn_local2 = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        reader = Nothing
        Try
        conn_local2.Open()

        ' Saves store the day with no time, so ORDER BY date DESC puts the newest day first, and
        ' exercise_id DESC puts the newest rows first within it. Each save writes three rows,
        ' blank boxes as zeros, so the first three rows are the last save, its third line first.
        ' If the day has more than three, the rest are not shown.
        sql = "SELECT date,set_number,weight,reps" + " FROM workout_ppc" + " WHERE "
        sql = sql + "(exercise = ?"
        sql = sql + ")  ORDER BY date DESC,exercise_id DESC"
        ' The exercise is passed as a parameter sized to the nchar(35) column rather than written
        ' into the SQL text.
        cmd = New SqlCeCommand(sql, conn_local2)
        cmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        cmd.Parameters("exercise").Value = thisexercise

        reader = cmd.ExecuteReader()


        ' For example, if the newest day has two saves with ids 0 to 5, rows come back as 5, 4, 3,
        ' 2, 1, 0. Row 5 fills the third line, 4 the second and 3 the first; rows 2, 1 and 0 only
        ' advance NumRecords.
        While reader.Read

            ' The first row carries the newest date, and every later row is compared against it.
            If NumRecords = 1 Then lastdate = CDate(reader("date"))
            ' Reading stops at the first row from an older day. A newest day with fewer than three
            ' rows therefore leaves the remaining lines at zero.
            If CDate(reader("date")) <> lastdate Then Exit While

            ' Rows arrive newest first, so the counter maps them in reverse: row 3 fills the first
            ' line and row 1 fills the third.
            If NumRecords = 3 Then

                SET1 = reader("set_number")
                WEIGHT1 = reader("weight")
                REPS1 = reader("reps")

            ElseIf NumRecords = 2 Then

                SET2 = reader("set_number")
                WEIGHT2 = reader("weight")
                REPS2 = reader("reps")

            ElseIf NumRecords = 1 Then

                SET3 = reader("set_number")
                WEIGHT3 = reader("weight")
                REPS3 = reader("reps")

            End If

            ' Keeps counting past 3 while the date matches, so extra rows from the same day are
            ' read but not placed.
            NumRecords = NumRecords + 1

        End While

        Finally

            ' Runs even when the query throws. The reader is still Nothing if the failure happened
            ' before ExecuteReader returned.
            If Not reader Is Nothing Then reader.Close()
            conn_local2.Close()

        End Try

        ' NumRecords is still 1 only when no row was read.
        If NumRecords = 1 Then

            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")

        End If

        ' Each value is written as text, and a zero is then blanked. The comparison with 0
        ' converts the text back to a number, so a reps box left blank at save time, and stored as
        ' 0, comes back blank. The Integer copies are not set here, which does not matter because
        ' save reads the text again.
        TextBox1.Text = SET1
        If TextBox1.Text = 0 Then TextBox1.Text = ""
        TextBox2.Text = WEIGHT1
        If TextBox2.Text = 0 Then TextBox2.Text = ""
        TextBox3.Text = REPS1
        If TextBox3.Text = 0 Then TextBox3.Text = ""
        TextBox4b.Text = SET2
        If TextBox4b.Text = 0 Then TextBox4b.Text = ""
        TextBox5.Text = WEIGHT2
        If TextBox5.Text = 0 Then TextBox5.Text = ""
        TextBox6.Text = REPS2
        If TextBox6.Text = 0 Then TextBox6.Text = ""
        TextBox7b.Text = SET3
        If TextBox7b.Text = 0 Then TextBox7b.Text = ""
        TextBox8.Text = WEIGHT3
        If TextBox8.Text = 0 Then TextBox8.Text = ""
        TextBox9.Text = REPS3
        If TextBox9.Text = 0 Then TextBox9.Text = ""

    End Sub

End Class
