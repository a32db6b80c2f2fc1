' A data-entry sheet for one exercise: nine text boxes hold set number, weight and reps for three
' lines, typed through an on-screen keypad whose image buttons append digits to whichever box has
' focus. An Enter image steps focus around the boxes in a fixed loop, and a Clear image empties
' the focused box, with a second press in a row emptying all nine. The save image turns blank
' boxes into 0 and inserts three rows, one per line, into the workout_ppc table of a local SQL
' Server Compact file under today's date. Ticking the check box runs autofill, which reads the
' newest save back into the boxes. The counters clrcounter, savecounter and checkboxcounter carry
' state between the handlers, and save and autofill must use the same exercise text for the
' read-back to find anything.
#Region " Imports"
Imports System
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.SqlServerCe
#End Region


Partial Public Class Rope_Pulldowns_Sheet

#Region " Constructor"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    ''' <summary>
    ''' Application.Run makes this sheet the main form and keeps the message loop running until the
    ''' form is closed.
    ''' </summary>
    Shared Sub Main()
        System.Windows.Forms.Application.Run(New Rope_Pulldowns_Sheet)
    End Sub

#Region " Main Menu Control"
    ''' <summary>
    ''' Keeps at most one WorkoutWizard in formTracker.frmWorkoutWizard, so repeated menu clicks
    ''' never stack up wizards.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        Else
            ' An existing wizard is closed before it is replaced, so the old window does not stay
            ' open with no reference left to it.
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard()

        End If
        formTracker.frmWorkoutWizard.Show()

    End Sub
#End Region

#Region " Variables declarations and Constructors"
    'Declarations
    Dim textbox1Value As Integer
    ''' <summary>
    ''' textbox1Value through textbox9Value hold the nine boxes as integers. The keypad, Clear, save
    ''' and check box handlers update them alongside the box text, and save reads them when it
    ''' builds the insert values.
    ''' </summary>
    Dim textbox2Value As Integer
    Dim textbox3Value As Integer
    Dim textbox4bValue As Integer
    Dim textbox5Value As Integer
    Dim textbox6Value As Integer
    Dim textbox7bValue As Integer
    Dim textbox8Value As Integer
    Dim textbox9Value As Integer
    ''' <summary>
    ''' Set to 1 only after a Clear press that emptied a single box. Any digit press, and focus
    ''' arriving on any box, set it back to 0, so only two Clear presses in a row on the same box
    ''' empty all nine.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' Set to 1 while a save is running and back to 0 when it ends or fails. The save handler does
    ''' nothing while it is 1.
    ''' </summary>
    Dim savecounter As Integer = 0

    ''' <summary>
    ''' Set only by the save handler, just before it is written into each inserted row.
    ''' </summary>
    Dim user_name As String
    ''' <summary>
    ''' Filled with today's date when a save begins and used as the date of all three inserted rows.
    ''' </summary>
    Dim workout_date As Date
    ''' <summary>
    ''' Both autofill and save set this to the same exercise text. autofill filters on it, so the
    ''' two must match exactly for saved rows to be read back.
    ''' </summary>
    Dim thisexercise As String

    ''' <summary>
    ''' exSet1 through exReps3 are the values bound to the three insert commands, copied from the
    ''' textbox values at the start of a save.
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
    ''' Flips between 0 and 1 on each check box state change. At 0 the next change runs autofill,
    ''' and at 1 it clears the boxes.
    ''' </summary>
    Dim checkboxcounter As Integer = 0

#End Region

#Region " Populate worksheet"
    ''' <summary>
    ''' Clears the nine boxes, then fills them from the last save's stored rows for this exercise.
    ''' </summary>
    Public Sub autofill()
        Dim cmd As SqlCeCommand
        Dim conn As SqlCeConnection
        Dim rdr As SqlCeDataReader
        Dim index As Integer = 1
        Dim lastDate As Date

        ' Must match the text the save handler writes, or the query below finds no rows.
        thisexercise = "Rope Pull Downs"
        ' Zeroing the nine slots first leaves any slot that no row fills at 0, and the display
        ' step below turns 0 into an empty box.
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

        ' Opens the same database file the save handler writes to. Nothing here catches
        ' exceptions, so a missing file or failed open surfaces as an exception to the caller.
        conn = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        conn.Open()


        Dim sqlstr As String

        ' The ordering puts the newest date first and, within a date, the newest row first, so
        ' the first three rows are the last save, its third line first. Rows saved from blank
        ' lines (0, 0, 0) are read too.
        sqlstr = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        sqlstr &= "(exercise = ?"
        sqlstr &= ")  ORDER BY date DESC,exercise_id DESC"

        cmd = New SqlCeCommand(sqlstr, conn)
        ' The ? in the SQL is a positional placeholder, and this single parameter is bound to it.
        cmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NVarChar, 35))
        cmd.Parameters("exercise").Value = thisexercise
        ' The reader walks the rows in the order set by ORDER BY and leaves the connection busy
        ' until it is closed.
        rdr = cmd.ExecuteReader

        ' Only the first three rows of the newest date are kept, one per slot, the first in the
        ' third; reading stops at the first row of an older date.
        While rdr.Read

            ' The first row sets the date that counts as the newest save. The test on the next
            ' line passes for that row because it compares the row with itself.
            If index = 1 Then lastDate = rdr("date")
            ' Example: three rows dated today and then one from yesterday. Index 1 to 3 fill the
            ' slots, and the fourth row's date differs, so the loop exits. A same-date fourth row
            ' would only increase index without filling a slot.
            If rdr("date") <> lastDate Then Exit While
            ' Slot mapping by read position: index 1 goes to SET3/WEIGHT3/REPS3, 2 to the middle
            ' line, and 3 to SET1/WEIGHT1/REPS1. This puts a save's first line back in the top
            ' boxes, because that row is read last among the three.
            If index = 3 Then
                SET1 = CInt(rdr("set_number"))
                WEIGHT1 = CInt(rdr("weight"))
                REPS1 = CInt(rdr("reps"))

            ElseIf index = 2 Then
                SET2 = CInt(rdr("set_number"))
                WEIGHT2 = CInt(rdr("weight"))
                REPS2 = CInt(rdr("reps"))
            ElseIf index = 1 Then
                SET3 = CInt(rdr("set_number"))
                WEIGHT3 = CInt(rdr("weight"))
                REPS3 = CInt(rdr("reps"))
            End If

            index += 1

        End While
        ' The reader is closed before the connection because the connection stays in use while a
        ' reader is open on it.
        rdr.Close()
        conn.Close()

        ' index is still 1 when no rows came back. The boxes are still filled below either way.
        If index = 1 Then
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
        End If

        'Look for the last recordset

        TextBox1.Text = CStr(SET1)
        ' The text is compared to 0 as a number, so a stored 0, such as a line saved blank, shows
        ' as an empty box. Example: WEIGHT1 = 0 gives "0", which equals 0, so the box is set to
        ' "".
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
#End Region

#Region "Numeric Keypad "
    'Numeric Pad
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' A digit press ends any pending second Clear press, so a Clear after typing empties only
        ' the focused box again.
        clrcounter = 0
        ' Each box has its own check, so the digit lands only in the box that currently has focus.
        ' With no box focused, the press changes nothing.
        If TextBox1.Focused Then
            TextBox1.Text &= "1"
            ' For this comparison the text is converted to a number. Above 10000 the entry
            ' restarts at the pressed digit. Example: "1000" then 1 gives "10001", which is over
            ' 10000, so the box becomes "1". "1000" then 0 gives "10000", which is kept.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If
            ' Keeps the integer copy in step with the box after every keystroke.
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused Then
            TextBox2.Text &= "1"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "1"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused Then
            TextBox3.Text &= "1"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "1"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text &= "1"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "1"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused Then
            TextBox5.Text &= "1"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "1"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused Then
            TextBox6.Text &= "1"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "1"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text &= "1"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "1"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused Then
            TextBox8.Text &= "1"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "1"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused Then
            TextBox9.Text &= "1"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "1"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub


    ''' <summary>
    ''' Same steps as the 1 key with the digit 2. Example: "5000" followed by 2 gives "50002", which
    ''' is above 10000, so the box restarts as "2".
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text &= "2"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "2"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused Then
            TextBox2.Text &= "2"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "2"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused Then
            TextBox3.Text &= "2"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "2"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text &= "2"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "2"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused Then
            TextBox5.Text &= "2"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "2"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused Then
            TextBox6.Text &= "2"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "2"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text &= "2"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "2"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused Then
            TextBox8.Text &= "2"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "2"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused Then
            TextBox9.Text &= "2"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "2"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Same steps as the 1 key with the digit 3. Example: "999" followed by 3 gives "9993", which
    ''' is kept because it is not over 10000.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text &= "3"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "3"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused Then
            TextBox2.Text &= "3"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "3"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused Then
            TextBox3.Text &= "3"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "3"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text &= "3"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "3"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused Then
            TextBox5.Text &= "3"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "3"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused Then
            TextBox6.Text &= "3"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "3"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text &= "3"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "3"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused Then
            TextBox8.Text &= "3"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "3"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If


        If TextBox9.Focused Then
            TextBox9.Text &= "3"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "3"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Same steps as the 1 key with the digit 4. Example: "2500" followed by 4 gives "25004", so
    ''' the box restarts as "4".
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text &= "4"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "4"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused Then
            TextBox2.Text &= "4"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "4"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused Then
            TextBox3.Text &= "4"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "4"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text &= "4"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "4"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused Then
            TextBox5.Text &= "4"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "4"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused Then
            TextBox6.Text &= "4"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "4"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text &= "4"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "4"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused Then
            TextBox8.Text &= "4"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "4"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If


        If TextBox9.Focused Then
            TextBox9.Text &= "4"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "4"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Same steps as the 1 key with the digit 5. Example: "12" followed by 5 gives "125", which is
    ''' kept.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text &= "5"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "5"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused Then
            TextBox2.Text &= "5"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "5"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused Then
            TextBox3.Text &= "5"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "5"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text &= "5"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "5"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused Then
            TextBox5.Text &= "5"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "5"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused Then
            TextBox6.Text &= "5"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "5"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text &= "5"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "5"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused Then
            TextBox8.Text &= "5"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "5"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If


        If TextBox9.Focused Then
            TextBox9.Text &= "5"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "5"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If


    End Sub

    ''' <summary>
    ''' Same steps as the 1 key with the digit 6. Example: "1001" followed by 6 gives "10016", so
    ''' the box restarts as "6".
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text &= "6"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "6"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused Then
            TextBox2.Text &= "6"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "6"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused Then
            TextBox3.Text &= "6"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "6"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text &= "6"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "6"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused Then
            TextBox5.Text &= "6"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "6"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused Then
            TextBox6.Text &= "6"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "6"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text &= "6"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "6"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused Then
            TextBox8.Text &= "6"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "6"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If


        If TextBox9.Focused Then
            TextBox9.Text &= "6"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "6"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Same steps as the 1 key with the digit 7. Example: "80" followed by 7 gives "807", which is
    ''' kept.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text &= "7"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "7"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused Then
            TextBox2.Text &= "7"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "7"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused Then
            TextBox3.Text &= "7"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "7"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text &= "7"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "7"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused Then
            TextBox5.Text &= "7"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "7"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused Then
            TextBox6.Text &= "7"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "7"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text &= "7"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "7"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused Then
            TextBox8.Text &= "7"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "7"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If


        If TextBox9.Focused Then
            TextBox9.Text &= "7"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "7"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the 1 key with the digit 8. Example: "3000" followed by 8 gives "30008", so
    ''' the box restarts as "8".
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text &= "8"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "8"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused Then
            TextBox2.Text &= "8"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "8"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused Then
            TextBox3.Text &= "8"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "8"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text &= "8"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "8"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused Then
            TextBox5.Text &= "8"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "8"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused Then
            TextBox6.Text &= "8"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "8"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text &= "8"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "8"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused Then
            TextBox8.Text &= "8"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "8"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If


        If TextBox9.Focused Then
            TextBox9.Text &= "8"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "8"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the 1 key with the digit 9. Example: "99" followed by 9 gives "999", which is
    ''' kept.
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text &= "9"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "9"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused Then
            TextBox2.Text &= "9"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "9"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused Then
            TextBox3.Text &= "9"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "9"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text &= "9"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "9"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused Then
            TextBox5.Text &= "9"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "9"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused Then
            TextBox6.Text &= "9"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "9"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text &= "9"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "9"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused Then
            TextBox8.Text &= "9"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "9"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If


        If TextBox9.Focused Then
            TextBox9.Text &= "9"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "9"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' The 0 key. Example: "1000" followed by 0 gives "10000", which is kept because it is not over
    ''' 10000. One more 0 gives "100000", which resets the box to "0".
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text &= "0"
            ' On reset the box holds "0", so the integer copy below becomes 0.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "0"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused Then
            TextBox2.Text &= "0"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "0"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused Then
            TextBox3.Text &= "0"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "0"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text &= "0"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "0"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused Then
            TextBox5.Text &= "0"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "0"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused Then
            TextBox6.Text &= "0"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "0"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text &= "0"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "0"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused Then
            TextBox8.Text &= "0"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "0"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If


        If TextBox9.Focused Then
            TextBox9.Text &= "0"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "0"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
#End Region

#Region " CLR Button"
    'Clear Button
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click

        'Second press clears all textboxes and focuses on first textbox
        If clrcounter = 1 Then
            ' Reached only when the previous press emptied one box and no digit press or focus
            ' change happened since, since either would have set clrcounter back to 0.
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
            ' If TextBox1 takes focus here, its check further down also runs in this same press.
            ' It empties TextBox1 again and sets clrcounter back to 1, so a further Clear press
            ' empties all nine once more.
            TextBox1.Focus()
        End If

        ' First press: empties only the focused box and arms the next press to clear everything.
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
#End Region

#Region " OnGotFocus"
    'OnGotFocus
    Private Sub TextBox1_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        ' Moving to any box cancels a pending clear-all, so the two Clear presses have to target
        ' the same box. The other eight GotFocus handlers below do the same for their boxes.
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
#End Region

#Region " Enter Button"
    'Enter Button
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' Guards against a chain of moves. After TextBox1.Focus() moves focus to TextBox2,
        ' TextBox2's check below would also pass and move focus again. The flag limits each press
        ' to a single step.
        Dim IsFocused As Integer = 0

        ' Focus order: 1, 2, 3, 4b, 5, 6, 7b, 8, 9, then back to 1. Each line's set, weight and
        ' reps boxes are visited before the next line's.
        If TextBox1.Focused And IsFocused = 0 Then
            TextBox2.Focus()
            IsFocused = 1
        End If

        If TextBox2.Focused And IsFocused = 0 Then
            TextBox3.Focus()
            IsFocused = 1
        End If

        If TextBox3.Focused And IsFocused = 0 Then
            TextBox4b.Focus()
            IsFocused = 1
        End If

        If TextBox4b.Focused And IsFocused = 0 Then
            TextBox5.Focus()
            IsFocused = 1
        End If

        If TextBox5.Focused And IsFocused = 0 Then
            TextBox6.Focus()
            IsFocused = 1
        End If

        If TextBox6.Focused And IsFocused = 0 Then
            TextBox7b.Focus()
            IsFocused = 1
        End If

        If TextBox7b.Focused And IsFocused = 0 Then
            TextBox8.Focus()
            IsFocused = 1
        End If

        If TextBox8.Focused And IsFocused = 0 Then
            TextBox9.Focus()
            IsFocused = 1
        End If

        If TextBox9.Focused And IsFocused = 0 Then
            ' Wraps from the last reps box back to the first set box. With no box focused, the
            ' press does nothing.
            TextBox1.Focus()
            IsFocused = 1
        End If
    End Sub
#End Region

#Region " Save Routine"
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        ' While a save is running, further clicks on the save image are ignored until savecounter
        ' returns to 0 at the end or in the Catch.
        If savecounter = 0 Then
            savecounter = 1
            ' Blank boxes are filled with 0 before conversion, so a partly or fully empty line
            ' still produces a row, saved with zeros.
            If TextBox1.Text = "" Then TextBox1.Text = 0
            If TextBox2.Text = "" Then TextBox2.Text = 0
            If TextBox3.Text = "" Then TextBox3.Text = 0

            If TextBox4b.Text = "" Then TextBox4b.Text = 0
            If TextBox5.Text = "" Then TextBox5.Text = 0
            If TextBox6.Text = "" Then TextBox6.Text = 0

            If TextBox7b.Text = "" Then TextBox7b.Text = 0
            If TextBox8.Text = "" Then TextBox8.Text = 0
            If TextBox9.Text = "" Then TextBox9.Text = 0

            ' Reads every box afresh, so the saved values follow the current text even if the
            ' integer copies were not updated.
            textbox1Value = CInt(TextBox1.Text)
            textbox2Value = CInt(TextBox2.Text)
            textbox3Value = CInt(TextBox3.Text)
            textbox4bValue = CInt(TextBox4b.Text)
            textbox5Value = CInt(TextBox5.Text)
            textbox6Value = CInt(TextBox6.Text)
            textbox7bValue = CInt(TextBox7b.Text)
            textbox8Value = CInt(TextBox8.Text)
            textbox9Value = CInt(TextBox9.Text)

            ' The nine values go to the three lines in order: boxes 1, 2, 3 feed line one, 4b, 5,
            ' 6 line two, and 7b, 8, 9 line three.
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

            ' Today carries no time of day, so all three rows of one save, and every save on the
            ' same day, share one date value. autofill sorts on this date, then on exercise_id,
            ' so same-day rows come back newest save first.
            workout_date = System.DateTime.Today()

            Dim Response As MsgBoxResult
            Dim conn As SqlCeConnection
            Dim today_date As Date = workout_date
            ' Every row inserted by this sheet is stored under this same user_name value.
            user_name = "xxx"
            ' Must equal the exercise text autofill searches for.
            thisexercise = "Rope Pull Downs"

            ' conn starts as Nothing so the Finally block can test it whatever point the Try
            ' reaches.
            conn = Nothing

            Try
                ' Connect to the database
                conn = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")

                ' Create commands
                Dim cmdAddSet1 As SqlCeCommand = conn.CreateCommand()
                ' All three commands share the one connection, which is opened once before the
                ' first insert.
                Dim cmdAddSet2 As SqlCeCommand = conn.CreateCommand()
                Dim cmdAddSet3 As SqlCeCommand = conn.CreateCommand()

                ' The six ? placeholders are filled by position, so the parameters must be added
                ' in the same order as the column list.
                cmdAddSet1.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"

                ' The exercise parameter's size of 35 matches the size used by autofill's query.
                cmdAddSet1.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                cmdAddSet1.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                cmdAddSet1.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                cmdAddSet1.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                cmdAddSet1.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                cmdAddSet1.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                cmdAddSet1.Parameters("user_name").Value = user_name
                ' All three commands bind the same workout_date, so one save always lands on a
                ' single date. autofill uses that date to decide which rows belong to the newest
                ' save.
                cmdAddSet1.Parameters("date").Value = workout_date
                cmdAddSet1.Parameters("exercise").Value = thisexercise
                ' Line one's values. Because this row is inserted first, autofill reads it last of
                ' the three and puts it back in the top boxes.
                cmdAddSet1.Parameters("set_number").Value = exSet1
                cmdAddSet1.Parameters("weight").Value = exWeight1
                cmdAddSet1.Parameters("reps").Value = exReps1

                ' Open the connection
                conn.Open()

                ' Execute the command
                cmdAddSet1.ExecuteNonQuery()

                'ADD SET 2

                cmdAddSet2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"

                ' Same shape as the first command, bound to line two's values and run on the
                ' already open connection.
                cmdAddSet2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                cmdAddSet2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                cmdAddSet2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                cmdAddSet2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                cmdAddSet2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                cmdAddSet2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                cmdAddSet2.Parameters("user_name").Value = user_name
                cmdAddSet2.Parameters("date").Value = workout_date
                cmdAddSet2.Parameters("exercise").Value = thisexercise
                cmdAddSet2.Parameters("set_number").Value = exSet2
                cmdAddSet2.Parameters("weight").Value = exWeight2
                cmdAddSet2.Parameters("reps").Value = exReps2

                ' Execute the command
                cmdAddSet2.ExecuteNonQuery()

                'ADD SET 3

                cmdAddSet3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"

                ' Same shape again with line three's values, inserted last, so autofill reads it
                ' first.
                cmdAddSet3.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                cmdAddSet3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                cmdAddSet3.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                cmdAddSet3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                cmdAddSet3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                cmdAddSet3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                cmdAddSet3.Parameters("user_name").Value = user_name
                cmdAddSet3.Parameters("date").Value = workout_date
                cmdAddSet3.Parameters("exercise").Value = thisexercise
                cmdAddSet3.Parameters("set_number").Value = exSet3
                cmdAddSet3.Parameters("weight").Value = exWeight3
                cmdAddSet3.Parameters("reps").Value = exReps3

                ' Execute the command
                cmdAddSet3.ExecuteNonQuery()

            Catch ex As SqlCeException
                ' Any SqlCeException, from the open or from any of the three inserts, lands here.
                ' Rows inserted by earlier commands in this save are not removed. savecounter is
                ' reset so the user can retry, and the boxes keep the text they held, blanks shown
                ' as 0.
                MsgBox("Your " & thisexercise & " sets could not be saved. " & ex.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                savecounter = 0
                Return
            Finally
                ' Runs even after the Return above, so the connection is closed on both success
                ' and failure.
                If conn.State = ConnectionState.Open Then
                    conn.Close()
                End If
            End Try


            ' A YesNo box returns only Yes or No, so exactly one of the two blocks below runs.
            Response = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")
            If Response = MsgBoxResult.Yes Then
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
                ' If the box was checked, this raises CheckStateChanged, whose clear branch
                ' empties the boxes again and sets checkboxcounter back to 0. The next tick then
                ' runs autofill again. If the box was already unchecked, no event fires.
                CheckBox1.CheckState = CheckState.Unchecked
                TextBox1.Focus()
            End If

            If Response = MsgBoxResult.No Then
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

                ' The form is only hidden, not closed, so its fields and controls keep their state
                ' if it is shown again.
                Me.Hide()

            End If
            ' Reached after either answer, which lets the next save click through.
            savecounter = 0
        End If
    End Sub
#End Region

#Region " Autofill"
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged

        ' Goes by checkboxcounter, not by the box's checked state. Any state change, including one
        ' made in code, flips between autofill and clear.
        If checkboxcounter = 0 Then
            autofill()
            checkboxcounter += 1
        Else
            ' Clears the boxes the same way the save handler does, but leaves the check box state
            ' as it is.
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
            ' Re-arms the handler, so the next state change runs autofill again.
            checkboxcounter = 0
        End If

    End Sub
#End Region

#Region " Declare Variables"
    ''' <summary>
    ''' SET1 through REPS3 are filled only by autofill: slot 1 is the top line and holds the last of
    ''' the three rows read, slot 3 the first.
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

#End Region

    ''' <summary>
    ''' The keypad handlers act only on a focused box, so focusing TextBox1 at load lets digit
    ''' presses work before the user taps any box.
    ''' </summary>
    Private Sub Rope_Pulldowns_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set focus on TextBox1
        TextBox1.Focus()
    End Sub

End Class
