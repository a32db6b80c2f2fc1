' Runs a data-entry form for the Incline Dumbbell Bench Press. Nine text boxes form a grid of
' three rows, each row holding a set number, a weight and a rep count, and they are filled by
' tapping picture-box keys rather than by typing. The digit keys, the clear key and the next-box
' key all act on whichever box holds focus, and each box's number is copied into a matching
' Integer field. Saving first makes sure the SQL Server Compact file and its Workout_ppc table
' exist, then inserts the three rows with today's date, asks whether more sets will follow and
' clears the grid. Ticking the check box calls autofill, which reads the latest day's rows for
' this exercise back into the grid, and unticking it clears the grid again.
Imports System.Data.SqlServerCe
Imports System.IO

Partial Public Class Incline_Dumbbell_Bench_Press_Sheet

    ''' <summary>
    ''' Integer copies of the nine boxes, updated by the digit and clear keys. In grid order they
    ''' are set, weight and reps for row one (TextBox1 to TextBox3), row two (TextBox4b to TextBox6)
    ''' and row three (TextBox7b to TextBox9).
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
    ''' State of the clear key. A value of 1 means the last action was a clear on the focused box,
    ''' so the next clear tap empties all nine boxes. Every digit tap and every focus change puts it
    ''' back to 0.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' Guards the save handler's body: it is set to 1 while the body runs, and a tap that finds it
    ''' at 1 does nothing. It goes back to 0 after the closing question, or on a caught database
    ''' error.
    ''' </summary>
    Dim savecounter As Integer = 0
    ''' <summary>
    ''' Written into every inserted row. thisexercise is also the value autofill filters on, so the
    ''' save handler and autofill must set the same text.
    ''' </summary>
    Dim user_name As String
    Dim workout_date As DateTime
    Dim thisexercise As String
    ''' <summary>
    ''' Per-row values passed to the three insert commands, copied from the box copies when the save
    ''' key is tapped.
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
    ''' Counts the check box's state changes handled so far, modulo two. At 0 the next change runs
    ''' autofill, and at 1 it clears the grid. It follows the handler's own runs rather than reading
    ''' CheckState.
    ''' </summary>
    Dim checkboxcounter As Integer = 0
    ''' <summary>
    ''' Row values read back by autofill. Any that stay 0 are shown as empty boxes.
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
    ''' Entry point: Application.Run shows a new instance of this form as the main form and runs the
    ''' message loop until that form closes.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New Incline_Dumbbell_Bench_Press_Sheet())
    End Sub
    ''' <summary>
    ''' Opens the WorkoutWizard form. An instance already held in formTracker.frmWorkoutWizard is
    ''' closed and replaced first, so each tap shows a fresh instance and the shared reference
    ''' always points to the one just shown.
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
    ''' Focus starts on the first box because every key handler acts only on the focused box. With
    ''' no box focused, a digit tap would change nothing.
    ''' </summary>
    Private Sub Incline_Dumbbell_Bench_Press_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        TextBox1.Focus()
    End Sub
    ''' <summary>
    ''' Called at the start of every save. The file and the table are created together, and only
    ''' when the file is missing. An existing file is left as it is, and no check is made that the
    ''' table inside it exists.
    ''' </summary>
    Private Sub CreateDatabase()
        Dim dbFilename As String = "\My Documents\pww_dbase.sdf"
        Dim connectionString As String = "data source=\My Documents\pww_dbase.sdf"

        'check if the database exists
        Dim exists As Boolean = File.Exists("\My Documents\pww_dbase.sdf")

        'only create the db if it doesn't exist
        If (exists = False) Then

            'instantiate the SqlCeEngine object
            Dim engine As SqlCeEngine = New SqlCeEngine(connectionString)

            'create the db
            engine.CreateDatabase()

            'create sqlce db connection object
            Dim connection As SqlCeConnection = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")

            'open connection to the db
            connection.Open()

            'instantiate a sql ce command object to execute sql statements
            Dim metrics As String
            ' exercise_id starts at 0 and counts up by 1. There is no session column, so sessions
            ' are told apart by date and exercise_id. The text columns are nchar, so stored values
            ' are padded with spaces to their width.
            metrics = "CREATE TABLE Workout_ppc (exercise_id int IDENTITY(0,1) Primary Key NOT NULL,"
            ' The save handler's inserts list six columns, so exercise_id comes from the identity
            ' and comment is left without a value.
            metrics = metrics & "user_name nchar(30),date datetime,exercise nchar(35),set_number int,weight int,reps int,comment nchar(255))"
            ' The CREATE TABLE runs on the connection opened just above. It has to finish before
            ' any insert or select touches Workout_ppc.
            Dim command As SqlCeCommand = New SqlCeCommand(metrics, connection)
            command.CommandType = CommandType.Text
            command.ExecuteNonQuery()

            'close the db
            connection.Close()

        End If
    End Sub
    ''' <summary>
    ''' Digit key 1. It appends "1" to the focused box and refreshes that box's Integer copy. Only
    ''' one box can hold focus, so at most one of the nine branches runs. The tap also resets
    ''' clrcounter, so a clear tap that follows empties only the focused box.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "1"
            ' The text is compared as a number, which caps each box at 10000. For example, 1000
            ' followed by 1 gives 10001, which is over the cap, so the box restarts at the digit
            ' just tapped and shows 1. 10000 itself is allowed.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If
            ' The copy is taken after the cap check, so it matches the text shown and is never
            ' above 10000.
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "1"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "1"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "1"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "1"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "1"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "1"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "1"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "1"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "1"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "1"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "1"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "1"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "1"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "1"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "1"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "1"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Digit key 2, with the same steps as key 1. A box showing 99 becomes 992. A box showing 2000
    ''' becomes 20002, which is over 10000, so it restarts at 2.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "2"
            ' Same numeric comparison and cap as key 1. Only the digit used for the restart
            ' differs.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "2"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "2"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "2"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "2"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "2"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "2"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "2"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "2"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "2"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "2"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "2"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "2"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "2"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "2"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "2"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "2"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "2"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Digit key 3, with the same steps as key 1. An empty box becomes 3, because appending to an
    ''' empty string gives just the digit. 5000 becomes 50003, which is over the cap, so the box
    ''' restarts at 3.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "3"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "3"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "3"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "3"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "3"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "3"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "3"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "3"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "3"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "3"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "3"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "3"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "3"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "3"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "3"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "3"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "3"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "3"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Digit key 4, with the same steps as key 1. 12 becomes 124, and its Integer copy becomes 124.
    ''' 1234 becomes 12344, which is over the cap, so the box shows 4.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "4"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "4"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "4"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "4"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "4"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "4"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "4"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "4"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "4"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "4"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "4"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "4"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "4"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "4"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "4"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "4"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "4"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "4"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Digit key 5, with the same steps as key 1. 8 becomes 85. 4000 becomes 40005, which is over
    ''' 10000, so the box restarts at 5 and its copy becomes 5.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "5"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "5"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "5"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "5"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "5"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "5"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "5"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "5"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "5"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "5"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "5"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "5"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "5"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "5"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "5"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "5"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "5"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "5"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Digit key 6, with the same steps as key 1. 100 becomes 1006, which is under the cap and
    ''' stays. 1006 then becomes 10066, which is over it, so the box restarts at 6.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "6"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "6"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "6"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "6"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "6"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "6"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "6"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "6"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "6"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "6"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "6"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "6"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "6"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "6"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "6"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "6"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "6"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "6"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Digit key 7, with the same steps as key 1. 7 becomes 77, then 777, then 7777. The next 7
    ''' gives 77777, which is over the cap, so the box goes back to 7.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "7"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "7"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "7"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "7"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "7"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "7"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "7"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "7"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "7"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "7"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "7"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "7"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "7"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "7"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "7"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "7"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "7"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "7"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Digit key 8, with the same steps as key 1. 30 becomes 308. 3000 becomes 30008, which is over
    ''' 10000, so the box restarts at 8.
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "8"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "8"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "8"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "8"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "8"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "8"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "8"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "8"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "8"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "8"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "8"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "8"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "8"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "8"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "8"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "8"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "8"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "8"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Digit key 9, with the same steps as key 1. 9999 becomes 99999, which is over the cap, so the
    ''' box restarts at 9 rather than keeping a five-digit number above 10000.
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "9"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "9"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "9"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "9"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "9"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "9"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "9"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "9"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "9"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "9"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "9"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "9"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "9"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "9"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "9"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "9"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "9"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "9"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Digit key 0, with the same steps as key 1. A 0 typed into an empty box shows "0", and a
    ''' later digit gives text such as "05", whose copy is 5. 1000 becomes 10000, exactly the cap,
    ''' so it stays. 10000 then becomes 100000, which is over it.
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "0"
            ' With 0 as the restart digit, an overflow leaves "0" showing and sets the copy to 0.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "0"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "0"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "0"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "0"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "0"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "0"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "0"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "0"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "0"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "0"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "0"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "0"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "0"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "0"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "0"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "0"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "0"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Clear key. The first tap empties the focused box and sets clrcounter to 1. A second tap in a
    ''' row, with no digit tap or focus change in between, empties all nine boxes and puts focus on
    ''' TextBox1.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        ' The all-boxes branch comes first. The per-box checks below still run afterwards, against
        ' whichever box holds focus at that point.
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
        ' Only the focused box is emptied here. Setting clrcounter to 1 is what lets the next tap
        ' widen the clear to the whole grid.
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
    ''' Each box's GotFocus handler resets clrcounter. After moving to another box, the next clear
    ''' tap therefore empties only that box and not the whole grid.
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
    ''' Next key. It moves focus one box along in grid order, 1, 2, 3, 4b, 5, 6, 7b, 8, 9, and wraps
    ''' from TextBox9 back to TextBox1.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' focus_flag stops later checks once focus has moved. Without it, moving focus from
        ' TextBox1 to TextBox2 would make the TextBox2 check true, which would carry focus on to
        ' TextBox3, and so on down the grid in a single tap.
        Dim focus_flag As Integer = 0
        If TextBox1.Focused = True And focus_flag = 0 Then
            TextBox2.Focus()
            focus_flag = 1
        End If
        If TextBox2.Focused = True And focus_flag = 0 Then
            TextBox3.Focus()
            focus_flag = 1
        End If
        If TextBox3.Focused = True And focus_flag = 0 Then
            TextBox4b.Focus()
            focus_flag = 1
        End If
        If TextBox4b.Focused = True And focus_flag = 0 Then
            TextBox5.Focus()
            focus_flag = 1
        End If
        If TextBox5.Focused = True And focus_flag = 0 Then
            TextBox6.Focus()
            focus_flag = 1
        End If
        If TextBox6.Focused = True And focus_flag = 0 Then
            TextBox7b.Focus()
            focus_flag = 1
        End If
        If TextBox7b.Focused = True And focus_flag = 0 Then
            TextBox8.Focus()
            focus_flag = 1
        End If
        If TextBox8.Focused = True And focus_flag = 0 Then
            TextBox9.Focus()
            focus_flag = 1
        End If
        ' The last box wraps to TextBox1. This is the final check, so nothing moves focus again
        ' after it.
        If TextBox9.Focused = True And focus_flag = 0 Then
            TextBox1.Focus()
            focus_flag = 1
        End If
    End Sub
    ''' <summary>
    ''' Save key. It makes sure the database exists, inserts the grid as three rows, then asks
    ''' whether more sets will follow and clears the grid whatever the answer.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        ' CreateDatabase runs on every tap, before the guard, so the file and table exist before
        ' the first insert.
        CreateDatabase()
        If savecounter = 0 Then
            savecounter = 1
            ' Empty boxes become "0" before conversion because CInt cannot turn an empty string
            ' into a number. An untouched row is therefore saved as set 0, weight 0, reps 0.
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
            ' The copies are read again from the text here. Values that autofill put in the boxes,
            ' which it sets only as text, are therefore saved as shown.
            textbox1Value = CInt(TextBox1.Text)
            textbox2Value = CInt(TextBox2.Text)
            textbox3Value = CInt(TextBox3.Text)
            textbox4bValue = CInt(TextBox4b.Text)
            textbox5Value = CInt(TextBox5.Text)
            textbox6Value = CInt(TextBox6.Text)
            textbox7bValue = CInt(TextBox7b.Text)
            textbox8Value = CInt(TextBox8.Text)
            textbox9Value = CInt(TextBox9.Text)
            ' Grid order maps onto rows: boxes 1 to 3 become row one, 4b to 6 become row two, and
            ' 7b to 9 become row three.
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
            ' Today carries no time of day, so every row saved on one day gets the same date
            ' value. autofill tells a day's saves apart by exercise_id.
            workout_date = System.DateTime.Today
            Dim session_date As Date
            session_date = workout_date
            ' Every row gets the same fixed user name. The exercise text must match the one
            ' autofill sets, because autofill finds rows only by this column.
            user_name = "xxx"
            thisexercise = "Incline Dumbbell Bench Press"
            ' conn starts as Nothing and is declared outside the Try so that the Finally block can
            ' reach it.
            Dim conn As SqlCeConnection = Nothing
            Try
                ' This points at the same file that CreateDatabase checks and creates.
                conn = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")

                'Create a command object
                Dim cmd1 As SqlCeCommand = conn.CreateCommand()
                ' There are three commands, one for each grid row, all made from the one
                ' connection and each with its own parameter collection.
                Dim cmd2 As SqlCeCommand = conn.CreateCommand()
                Dim cmd3 As SqlCeCommand = conn.CreateCommand()


                'Use a parameterized query to prevent SQL injection attacks
                cmd1.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                ' The parameters are positional (the ? markers), so they must be added in the same
                ' order as the column list. The NChar sizes 30 and 35 match the column widths in
                ' CreateDatabase.
                cmd1.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                cmd1.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                cmd1.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                cmd1.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                cmd1.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                cmd1.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                cmd1.Parameters.Item("user_name").Value = user_name
                cmd1.Parameters.Item("date").Value = workout_date
                cmd1.Parameters.Item("exercise").Value = thisexercise
                cmd1.Parameters.Item("set_number").Value = exSet1
                cmd1.Parameters.Item("weight").Value = exWeight1
                cmd1.Parameters.Item("reps").Value = exReps1

                ' The connection opens only here. cmd2 and cmd3 then run on the same open
                ' connection, and the Finally block closes it.
                conn.Open()
                ' Rows go in one statement at a time, in row order. Row one therefore gets the
                ' lowest exercise_id of the three and row three the highest, and autofill relies
                ' on this order to put each row back in its place.
                cmd1.ExecuteNonQuery()

                ' Row two, with the same statement and parameter layout as cmd1.
                cmd2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                cmd2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                cmd2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                cmd2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                cmd2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                cmd2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                cmd2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                cmd2.Parameters.Item("user_name").Value = user_name
                cmd2.Parameters.Item("date").Value = workout_date
                cmd2.Parameters.Item("exercise").Value = thisexercise
                cmd2.Parameters.Item("set_number").Value = exSet2
                cmd2.Parameters.Item("weight").Value = exWeight2
                cmd2.Parameters.Item("reps").Value = exReps2

                cmd2.ExecuteNonQuery()

                ' Row three is inserted last, so it has the highest exercise_id of this save and
                ' is the first row autofill reads.
                cmd3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                cmd3.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                cmd3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                cmd3.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                cmd3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                cmd3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                cmd3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                cmd3.Parameters.Item("user_name").Value = user_name
                cmd3.Parameters.Item("date").Value = workout_date
                cmd3.Parameters.Item("exercise").Value = thisexercise
                cmd3.Parameters.Item("set_number").Value = exSet3
                cmd3.Parameters.Item("weight").Value = exWeight3
                cmd3.Parameters.Item("reps").Value = exReps3
                cmd3.ExecuteNonQuery()


            Catch ex As SqlCeException
                ' On a database error the user is told, savecounter is reset so the save key works
                ' again, and the grid keeps its contents for another try. Exit Sub skips the
                ' question and the clearing below. Rows inserted before the failing command stay
                ' in the table, because each insert is its own statement.
                MsgBox("Your " & thisexercise & " sets could not be saved. " & ex.Message, , "Workout Wizard")
                savecounter = 0
                Exit Sub
            Finally
                ' Finally runs both after success and after the Exit Sub above, so the connection
                ' is closed on either path.
                If conn.State = ConnectionState.Open Then
                    conn.Close()
                End If
            End Try
            Dim end_session As MsgBoxResult
            ' Both answers clear the grid and untick CheckBox1. Only No hides the form.
            end_session = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")
            If end_session = MsgBoxResult.Yes Then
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
                ' Unticking raises CheckStateChanged only if the box was ticked. That run of the
                ' handler takes its clearing branch and sets checkboxcounter back to 0, so the
                ' next tick runs autofill again.
                CheckBox1.CheckState = CheckState.Unchecked
                TextBox1.Focus()
            End If
            If end_session = MsgBoxResult.No Then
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
                ' The form is hidden, not closed, so its fields keep their values if it is shown
                ' again.
                Me.Hide()
            End If
            ' This is reached after either answer, and it makes the save key work again.
            savecounter = 0
        End If
    End Sub
    ''' <summary>
    ''' Alternates on each state change. At counter 0 it runs autofill and moves to 1, and at
    ''' counter 1 it clears the grid and moves to 0. Setting CheckState from code, as the save
    ''' handler does, also lands here.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        If checkboxcounter = 0 Then
            autofill()
            checkboxcounter += 1
        Else
            ' Clearing empties both the text and the Integer copies and puts focus back on
            ' TextBox1 for fresh entry.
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
    ''' Fills the grid with the rows of the latest date saved for this exercise, reading them newest
    ''' first and placing them from the bottom row up. It opens its own connection and closes it
    ''' before writing to the boxes.
    ''' </summary>
    Public Sub autofill()
        ' p counts rows read: it is 1 while the first row is handled and goes up by one after each
        ' row. It selects the grid row that each record fills.
        Dim p As Integer = 1
        Dim lastdate As Date
        Dim command As SqlCeCommand
        Dim connection As SqlCeConnection
        Dim reader As SqlCeDataReader
        thisexercise = "Incline Dumbbell Bench Press"
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""
        ' The row fields start at 0, so any row with no matching record is shown as blank.
        SET1 = 0 : WEIGHT1 = 0 : REPS1 = 0
        SET2 = 0 : WEIGHT2 = 0 : REPS2 = 0
        SET3 = 0 : WEIGHT3 = 0 : REPS3 = 0
        connection = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        connection.Open()
        ' ORDER BY puts the newest date first and, within a date, the newest rows first. Only the
        ' first three rows, the last save with its third line first, are used. Example: sets 1
        ' and 2 saved today and sets 1 to 3 saved yesterday fill the grid with today's set 1 and
        ' set 2, and the third row, saved as all zeros, stays blank.
        Dim findBest_exercise As String = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        findBest_exercise = findBest_exercise & "(exercise = ?"
        findBest_exercise = findBest_exercise & ") " & " ORDER BY date DESC,exercise_id DESC"
        command = New SqlCeCommand(findBest_exercise, connection)
        ' Bound as NChar with a width of 35, the same type and width as the exercise column it is
        ' compared with.
        command.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        command.Parameters.Item("exercise").Value = thisexercise
        reader = command.ExecuteReader()
        While reader.Read()
            ' The first row sets the date to show. Reading stops at the first row with a different
            ' date, so only one day's saves are used.
            If p = 1 Then lastdate = CDate(reader("date"))
            If CDate(reader("date")) <> lastdate Then Exit While
            ' Rows arrive newest first, so the first row read fills row three, the second fills
            ' row two and the third fills row one. Example: a save that inserted (1, 40, 10), (2,
            ' 45, 8), (3, 50, 6) as exercise_id 7, 8, 9 is read back as 9, 8, 7. That puts (3, 50,
            ' 6) in row three and (1, 40, 10) in row one, just as they were entered. Rows past the
            ' third on the same date match no branch.
            If p = 3 Then
                SET1 = CInt(reader("set_number"))
                WEIGHT1 = CInt(reader("weight"))
                REPS1 = CInt(reader("reps"))
            ElseIf p = 2 Then
                SET2 = CInt(reader("set_number"))
                WEIGHT2 = CInt(reader("weight"))
                REPS2 = CInt(reader("reps"))
            ElseIf p = 1 Then
                SET3 = CInt(reader("set_number"))
                WEIGHT3 = CInt(reader("weight"))
                REPS3 = CInt(reader("reps"))
            End If
            p += 1
        End While
        ' The reader and connection close before the boxes are filled, because the row fields
        ' already hold everything needed.
        reader.Close()
        connection.Close()
        ' p is still 1 only when no row was read.
        If p = 1 Then
            MsgBox("Sorry, There are no entries to display for this exercise.", , "Workout Wizard")
        End If
        ' Each number is written and then blanked if it is 0, with the text compared as a number.
        ' For example, REPS1 = 0 shows as an empty box and 12 shows as 12. The Integer copies are
        ' not set here, because the save handler reads the values back from the text.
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
        ' Row two follows the same zero-to-blank rule. It holds the second record read.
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

        ' Row three follows the same zero-to-blank rule. It holds the first record read, the last
        ' one inserted by that save.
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
