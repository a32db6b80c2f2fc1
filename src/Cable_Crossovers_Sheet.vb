' Runs an entry sheet for one exercise, Cable Crossovers. Three lines of set, weight and reps are
' typed into a nine-box grid with on-screen picture-box keys and saved as three rows in a local
' SQL Server Compact database. The digit, clear and tab keys all act on whichever text box has
' focus, and each keeps that box's integer field in step with its text. Saving first makes sure
' the database file exists, turns blank boxes into 0, inserts one row per grid line, then clears
' the grid and either keeps the form open or hides it. Ticking the check box fills the grid from
' the most recent date stored for the exercise. The next change of the check box clears the grid
' again.
Imports System.IO
Imports System.Data.SqlServerCe
Partial Public Class Cable_Crossovers_Sheet

    ''' <summary>
    ''' Integer copies of the nine grid boxes, kept in step by the digit, clear, save and check box
    ''' handlers. As the save handler maps them, boxes 1 to 3 are set, weight and reps of the first
    ''' line, 4b to 6 those of the second line, and 7b to 9 those of the third line.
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
    ''' Set to 1 once a clear key press has emptied the focused box; a second clear press while it
    ''' is still 1 empties all nine boxes. Any digit key, or any box getting focus, sets it back to
    ''' 0.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' Save guard: it is 1 while a save runs, and the save handler does nothing while it is 1. It
    ''' goes back to 0 when the save ends or when an insert raises SqlCeException.
    ''' </summary>
    Dim savecounter As Integer = 0
    ''' <summary>
    ''' Values written into every inserted row; thisexercise also filters the autofill query.
    ''' </summary>
    Dim user_name As String
    Dim workout_date As Date
    Dim thisexercise As String
    ''' <summary>
    ''' Per-line values bound to the three insert commands, copied from the box fields just before
    ''' saving.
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
    ''' Parity of check box changes: at 0 the next change runs autofill, at 1 it clears the grid.
    ''' </summary>
    Dim checkboxcounter As Integer = 0
    ''' <summary>
    ''' Values read by autofill before they are shown; SET1, WEIGHT1 and REPS1 go to the first grid
    ''' line, which autofill takes from the third row read.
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
    ''' Entry point that runs this sheet as the application's main form; Application.Run returns
    ''' only when that form closes, not when it is hidden.
    ''' </summary>
    Shared Sub Main()
        Application.Run(New Cable_Crossovers_Sheet())
    End Sub

    ''' <summary>
    ''' Closes any WorkoutWizard held in formTracker.frmWorkoutWizard before making a fresh one, so
    ''' that shared reference never points at an older wizard left open behind the new one.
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

    Private Sub Cable_Crossovers_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Focus starts on the first box so the keys work at once; every key handler acts only on
        ' the focused box, so with no box focused they change nothing.
        TextBox1.Focus()

    End Sub

    ''' <summary>
    ''' Creates the database file and its table only when the file is missing; when the file exists
    ''' nothing is checked or changed. The save handler calls it before every save, but autofill
    ''' does not, so autofill needs an earlier save to have made the file.
    ''' </summary>
    Private Sub CreateDatabase()
        If File.Exists("\My Documents\pww_dbase.sdf") = False Then
            Dim en As New SqlCeEngine("data source=\My Documents\pww_dbase.sdf")
            en.CreateDatabase()
            Dim conn As New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
            conn.Open()
            ' exercise_id starts at 0 and rises by 1 with each insert, which autofill uses to
            ' order rows saved on the same date; the inserts in this form never set the comment
            ' column.
            Dim sTableCreate As String = "CREATE TABLE Workout_ppc (exercise_id int IDENTITY(0,1) Primary Key NOT NULL,user_name nchar(30),date datetime,exercise nchar(35),set_number int,weight int,reps int,comment nchar(255))"
            Dim sTableCreateCmd As New SqlCeCommand(sTableCreate, conn)
            sTableCreateCmd.CommandType = CommandType.Text
            sTableCreateCmd.ExecuteNonQuery()
            conn.Close()
        End If
    End Sub

    ''' <summary>
    ''' Digit key 1 appends its digit to the focused box, then compares the text against 10000 as a
    ''' number through late-bound string conversion. Past that limit the box restarts with just the
    ''' new digit. For example, 1000 then 1 gives 10001, which is over 10000, so the box becomes 1.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

        ' A digit press breaks a pair of clear presses, so the next clear empties only the focused
        ' box.
        clrcounter = 0

        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "1"
            ' An empty box needs no special case, because the append has already made the text at
            ' least one digit long before the comparison.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If
            ' The field is set after any reset, so it holds the number the box shows.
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
    ''' Same steps with digit 2. For example, 5000 then 2 gives 50002 and the box resets to 2, while
    ''' 999 then 2 gives 9992, which stays.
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
    ''' Same steps with digit 3. Any five-digit result resets, so 1234 then 3 gives 12343 and the
    ''' box shows 3.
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
    ''' Digit 4 version. The check runs after the append, so no key press leaves more than 10000 in
    ''' a box: 9999 then 4 gives 99994, which resets to 4.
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
    ''' Digit 5 version. Leading zeros stay in the text: 0 then 5 shows 05, while the integer field
    ''' holds 5.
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
    ''' Digit 6 version. Each box is tested with its own If, but only the box with focus is changed.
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
    ''' Digit 7 version. For example, an empty weight box shows 7 after this key and 75 after a
    ''' following 5 key.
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
    ''' Digit 8 version. For example, 1250 then 8 gives 12508, which is over the limit, so the box
    ''' shows 8 and its field holds 8.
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
    ''' Digit 9 version. Three presses on an empty box give 999, which is under 10000 and stays.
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
    ''' The 0 key alone can give exactly 10000, from 1000 then 0, which passes because it is not
    ''' greater than 10000. A further 0 gives 100000, and the box resets to 0.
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
    ''' Clear key. The first press empties the focused box and sets clrcounter; a second press in a
    ''' row, with no digit key or focus change between, empties all nine boxes. The focused-box
    ''' steps run after the clear-all, so they set clrcounter to 1 again and a third press clears
    ''' everything once more.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click

        ' Runs before the focused-box steps so that it sees the state left by the previous press,
        ' not the one this press sets.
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

            ' This reset only holds when no box has focus; otherwise the steps below set it back
            ' to 1.
            clrcounter = 0
        End If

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
    ''' Moving focus to a box, by a tap or by the tab key's Focus call, cancels a pending clear-all,
    ''' so the next clear press empties only that box.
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
    ''' Tab key. It moves focus to the next box in the order 1, 2, 3, 4b, 5, 6, 7b, 8, 9, and from 9
    ''' back to 1; with no box focused nothing moves.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' Without tabcounter the moves would chain: after TextBox2.Focus() the next If would find
        ' TextBox2 focused and move on to TextBox3, and so on. Each If therefore also needs
        ' tabcounter to be 0, which allows one move per press.
        Dim tabcounter As Integer = 0
        If TextBox1.Focused And tabcounter = 0 Then
            TextBox2.Focus()
            tabcounter = 1
        End If
        If TextBox2.Focused And tabcounter = 0 Then
            TextBox3.Focus()
            tabcounter = 1
        End If
        If TextBox3.Focused And tabcounter = 0 Then
            TextBox4b.Focus()
            tabcounter = 1
        End If
        If TextBox4b.Focused And tabcounter = 0 Then
            TextBox5.Focus()
            tabcounter = 1
        End If
        If TextBox5.Focused And tabcounter = 0 Then
            TextBox6.Focus()
            tabcounter = 1
        End If
        If TextBox6.Focused And tabcounter = 0 Then
            TextBox7b.Focus()
            tabcounter = 1
        End If
        If TextBox7b.Focused And tabcounter = 0 Then
            TextBox8.Focus()
            tabcounter = 1
        End If
        If TextBox8.Focused And tabcounter = 0 Then
            TextBox9.Focus()
            tabcounter = 1
        End If
        If TextBox9.Focused And tabcounter = 0 Then
            TextBox1.Focus()
            tabcounter = 1
        End If
    End Sub

    ''' <summary>
    ''' Save key. It makes sure the database exists, then, under the savecounter guard, fills
    ''' blanks, inserts the three grid lines as rows, asks whether more sets follow and resets the
    ''' grid.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        CreateDatabase()
        ' Presses that arrive while a save is running are ignored.
        If savecounter = 0 Then
            savecounter = 1
            ' Blank boxes become 0 so the string-to-integer conversions below do not fail on empty
            ' text. A line left blank is stored as a 0,0,0 row, which autofill later shows as
            ' blanks again.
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

            ' The fields are read again from the boxes here, which picks up the zeros just written
            ' and any values placed by autofill, which never sets these fields.
            textbox1Value = TextBox1.Text
            textbox2Value = TextBox2.Text
            textbox3Value = TextBox3.Text
            textbox4bValue = TextBox4b.Text
            textbox5Value = TextBox5.Text
            textbox6Value = TextBox6.Text
            textbox7bValue = TextBox7b.Text
            textbox8Value = TextBox8.Text
            textbox9Value = TextBox9.Text
            ' Grid lines map to rows: boxes 1 to 3 give line one, 4b to 6 line two and 7b to 9
            ' line three, each as set, weight and reps.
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

            ' Date.Today has no time part, so every save on the same day stores the same date
            ' value. Autofill orders by date and then exercise_id, so same-day saves stay apart.
            workout_date = Date.Today
            Dim answer As MsgBoxResult
            Dim exercise_date As Date
            exercise_date = workout_date
            ' Each row gets this fixed user name and this exercise name. The autofill query
            ' filters on the same exercise string, so the two literals must match for saved rows
            ' to be found.
            user_name = "xxx"
            thisexercise = "Cable Crossovers"

            ' Declared outside Try so the Finally block can test and close it.
            Dim conn As SqlCeConnection = Nothing
            Try
                conn = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
                ' One command per grid line, each with its own parameter set.
                Dim cmd1 As SqlCeCommand, cmd2 As SqlCeCommand, cmd3 As SqlCeCommand
                cmd1 = conn.CreateCommand()
                cmd2 = conn.CreateCommand()
                cmd3 = conn.CreateCommand()

                ' The six ? markers are bound by position in the order the parameters are added,
                ' so the Add calls must follow the column list.
                cmd1.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " & _
                                    "Values (?,?,?,?,?,?)"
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
                ' The connection opens once, before the first insert, and the three inserts run on
                ' it in line order. exercise_id therefore rises from line one to line three, the
                ' order autofill relies on.
                conn.Open()
                cmd1.ExecuteNonQuery()

                ' Built like cmd1, but bound to the second grid line.
                cmd2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " & _
                                    "Values (?,?,?,?,?,?)"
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

                cmd2.ExecuteNonQuery()

                ' The third grid line is inserted last, so it gets the highest exercise_id of this
                ' save and comes back first in autofill.
                cmd3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " & _
                                    "Values (?,?,?,?,?,?)"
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
            Catch ex As SqlCeException
                MsgBox("Your " & thisexercise & " sets could not be saved. " & ex.Message, , "Workout Wizard")
                savecounter = 0
                Exit Sub
            Finally
                ' The Finally block runs whether the inserts finished or failed, and before the
                ' Exit Sub in Catch takes effect.
                If conn.State = ConnectionState.Open Then
                    conn.Close()
                End If
            End Try

            ' Reached only after all three inserts have succeeded.
            answer = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", vbYesNo, "Workout Wizard")

            ' Yes keeps the form open for three more lines; both answers clear the boxes and their
            ' fields and uncheck CheckBox1.
            If answer = vbYes Then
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
                ' Unchecking a checked box raises CheckStateChanged, whose clear branch sets
                ' checkboxcounter back to 0, so the next tick runs autofill again. A box that is
                ' already unchecked raises nothing, and the counter stays as it was.
                CheckBox1.CheckState = CheckState.Unchecked
                TextBox1.Focus()
            End If
            If answer = vbNo Then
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
                ' Hides rather than closes, so the form instance and its fields stay alive for the
                ' next time it is shown.
                Me.Hide()
            End If
            ' Clears the save guard after either answer.
            savecounter = 0
        End If
    End Sub

    ''' <summary>
    ''' Alternates on every change of check state, whatever the direction: the first change fills
    ''' the grid from the database and the next one clears it. The counter follows the number of
    ''' changes, not the CheckState value itself.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        If checkboxcounter = 0 Then
            autofill()
            checkboxcounter = checkboxcounter + 1
        Else
            ' Clears both the text and the integer fields, then gives the first box focus so entry
            ' can start again.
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
    ''' Fills the grid from the rows of the most recent date saved for this exercise, up to three,
    ''' treating zeros as blanks.
    ''' </summary>
    Public Sub autofill()
        Dim y As Integer = 1
        thisexercise = "Cable Crossovers"
        ' Every read value starts at 0, so a grid line no row reaches ends up blank through the
        ' zero-to-blank steps at the end.
        SET1 = 0
        WEIGHT1 = 0
        REPS1 = 0
        SET2 = 0
        WEIGHT2 = 0
        REPS2 = 0
        SET3 = 0
        WEIGHT3 = 0
        REPS3 = 0
        ' Only the boxes are blanked. Autofill never sets the textboxNValue fields, which keep
        ' their earlier values until the next digit, clear or save on each box.
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""

        ' Opens the same file the save handler writes; it is not created here, so it must already
        ' exist.
        Dim queryConn As New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        queryConn.Open()
        ' Rows come back newest date first, then newest row first, and the first three rows of
        ' the newest date read fill the grid, the last save's third line first. The 0,0,0 rows
        ' stored for blank form lines are read too. For example, a save with only the first line
        ' filled, as set 1, stores (1,w,r) and two (0,0,0) rows, and set 1 comes back in row one.
        Dim query As String = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        query &= "(exercise = ?"
        query &= ")  ORDER BY date DESC,exercise_id DESC"
        Dim queryCmd As New SqlCeCommand(query, queryConn)
        ' The parameter size matches the nchar(35) exercise column.
        queryCmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        queryCmd.Parameters("exercise").Value = thisexercise
        ' y counts rows read; rows past the third are read and dropped, and a row of an older
        ' date ends the loop.
        Dim readertwo As SqlCeDataReader = queryCmd.ExecuteReader()
        Dim lastDate As Date
        While readertwo.Read()
            ' lastDate is set on the first row, so from the second row on, any row with a
            ' different date, which the ordering makes older, stops the read. For example, rows
            ' for today, today and yesterday fill lines three and two from today's rows, stop on
            ' yesterday's, and leave line one blank.
            If y > 1 AndAlso CDate(readertwo("date")) <> lastDate Then Exit While
            ' Rows fill the grid from the bottom up. A save of lines A, B and C gets ids n, n+1
            ' and n+2, is read back as n+2, n+1, n, and so lands again on lines three, two and
            ' one.
            If y = 3 Then
                SET1 = CInt((readertwo("set_number")))
                WEIGHT1 = CInt((readertwo("weight")))
                REPS1 = CInt((readertwo("reps")))
            ElseIf y = 2 Then
                SET2 = CInt((readertwo("set_number")))
                WEIGHT2 = CInt((readertwo("weight")))
                REPS2 = CInt((readertwo("reps")))
            ElseIf y = 1 Then
                lastDate = CDate(readertwo("date"))
                SET3 = CInt((readertwo("set_number")))
                WEIGHT3 = CInt((readertwo("weight")))
                REPS3 = CInt((readertwo("reps")))
            End If

            y = y + 1
        End While
        ' The reader is closed before its connection, and both are closed before the grid is
        ' filled.
        readertwo.Close()
        queryConn.Close()

        ' The message shows only when no row was read.
        If y = 1 Then
            MsgBox("Sorry, There are no entries to display for this exercise.", , "Workout Wizard")
        End If

        ' Each value goes into its box as text and is compared back as a number. Any 0, from a
        ' blank line saved as 0 or from a line no row reached, shows as an empty box, and so does
        ' a real 0 that was typed and saved.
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
        ' The second grid line comes from the second row read, the middle line of the last save.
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
        ' The third grid line comes from the first row read, which is the newest row of the newest
        ' date.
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
