''' <summary>
''' Edits logged workout sets stored in the workout_ppc table of a SQL Server CE database file, one
''' date and exercise at a time. Picking a date fills the list view and the exercise choices. Edit
''' Entry then reads up to twelve stored rows into the SET1 to REPS12 fields and shows the first
''' three on a nine-box worksheet, which an on-screen keypad fills. The Save key rewrites one page
''' of three sets: it deletes the stored rows for that page's fixed set numbers, then inserts one
''' row per worksheet line. savemoresetscounter records the page, and each save passes down
''' PictureBox13_Clicked, savemoresets, savemoresets2 and savemoresets3 until the method for that
''' page runs. Edit Entry must run before any save, because it fills the twelve slots and exname,
''' which the later pages and every insert depend on.
''' </summary>
Public Class journal_edit_entries

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' The base form is built first, then InitializeComponent creates the menu, combos, list view,
    ''' panels, text boxes and keypad images. Every handler below assumes those controls exist, and
    ''' they are only in place once this call has returned.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    ''' <summary>
    ''' Home. Shows a new WorkoutWizard; an earlier one held in frmWorkoutWizard is closed first, so
    ''' only the newest stays referenced. This form stays open.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' With no earlier instance held in the field, there is nothing to close, so a new wizard
        ' is created straight away.
        If frmWorkoutWizard Is Nothing Then
            frmWorkoutWizard = New WorkoutWizard()
        Else
            frmWorkoutWizard.Close()
            frmWorkoutWizard = New WorkoutWizard()
        End If
        frmWorkoutWizard.Show()
    End Sub

    ''' <summary>
    ''' Sets up the list columns, then fills the date choices. Nothing is listed until a date is
    ''' picked.
    ''' </summary>
    Private Sub wts_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' FormatListView runs first so the four columns exist before any date selection lets
        ' showDate add items with three sub-items each. LoadDate only fills the combo choices, so
        ' the list stays empty until the user picks a date.
        FormatListView()
        LoadDate()
    End Sub


#Region " Load Combo Box and ListView "

    ''' <summary>
    ''' CodeBase is in URI form, so the result is the directory part of that URI rather than a plain
    ''' file path.
    ''' </summary>
    Private Function ApplicationLocation() As String
        ' GetDirectoryName works on the text alone: it drops the last segment of the CodeBase
        ' value, the assembly file name, and returns everything before it, without checking the
        ' file system.
        ApplicationLocation = System.IO.Path.GetDirectoryName( _
        System.Reflection.Assembly.GetExecutingAssembly().GetName().CodeBase.ToString)

    End Function
    ''' <summary>
    ''' Fills cmbDate with at most the five newest distinct dates. The reader still walks every row;
    ''' ctr only stops the adding.
    ''' </summary>
    Private Sub LoadDate()

        Dim SelectCommand As System.Data.SqlServerCe.SqlCeCommand
        Dim SelectCommand2 As System.Data.SqlServerCe.SqlCeCommand
        Dim conn As System.Data.SqlServerCe.SqlCeConnection
        ' Counts the dates added so far. Nothing in the loop resets it, so it caps the combo at
        ' five entries for each call of LoadDate.
        Dim ctr As Integer = 0

            ' Each connection in this class points at the same fixed file path under My Documents,
            ' so every read and write on this form works on one database file.
            conn = New System.Data.SqlServerCe.SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
            conn.Open()

            'Get Date
            SelectCommand = New System.Data.SqlServerCe.SqlCeCommand("SELECT DISTINCT date FROM workout_ppc ORDER BY date DESC", conn)
            ' The reader keeps the connection busy until it is closed after the loop. Because of
            ' the DESC order, the newest date arrives first and heads the combo.
            Dim myReader As System.Data.SqlServerCe.SqlCeDataReader = SelectCommand.ExecuteReader


            ' Clearing first stops a second call, such as the one from the Refresh button, from
            ' adding the same dates again below the ones already listed.
            cmbDate.Items.Clear()
            While myReader.Read
            ' Example: with seven distinct dates, the first five rows read, which are the five
            ' newest, are added and ctr reaches 5; rows six and seven are still read but skipped.
            ' With no rows at all the combo stays empty, so no date can be chosen and nothing can
            ' be edited.
            If ctr < 5 Then
                ' Assigning the date to a String formats it with the current culture. showDate,
                ' LoadExercise and the save code all parse cmbDate.Text back, so they depend on
                ' that same culture.
                dateCoverter1 = myReader("date")
                cmbDate.Items.Add(dateCoverter1)
                ctr = ctr + 1
            End If
            End While
            ' The reader is closed before the connection it was using, and the combo now holds the
            ' final list for this call.
            myReader.Close()
            conn.Close()

    End Sub

    ''' <summary>
    ''' Adds the four detail columns. Each call appends four more, so it runs once, from the Load
    ''' handler. The column order matches the sub-items showDate adds: Set#, Weight, Reps after the
    ''' exercise name.
    ''' </summary>
    Private Sub FormatListView()
        With lvwOrder
            ' Column headers and sub-items only appear in Details view, so the view is switched
            ' before the columns are added.
            .View = View.Details
            ' Widths are in pixels: the exercise name gets 75, and Set#, Weight and Reps get 50
            ' each. All four columns are centred.
            .Columns.Add("Exercise", 75, HorizontalAlignment.Center)
            .Columns.Add("Set#", 50, HorizontalAlignment.Center)
            .Columns.Add("Weight", 50, HorizontalAlignment.Center)
            .Columns.Add("Reps", 50, HorizontalAlignment.Center)

        End With
    End Sub
    ''' <summary>
    ''' Lists every logged set for the chosen date, grouped by exercise and in set order. Rows with
    ''' set_number 0 are left out; a save writes blank lines as those zero rows.
    ''' </summary>
    Private Sub showDate()
        Dim SelectCommand3 As System.Data.SqlServerCe.SqlCeCommand
        Dim queryString3 As String
        Dim conn3 As System.Data.SqlServerCe.SqlCeConnection
        ' showDate opens its own connection instead of sharing one with LoadExercise, which runs
        ' straight after it on every date change, and closes it once the list is filled.
        conn3 = New System.Data.SqlServerCe.SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        conn3.Open()

        ' Each ? is bound by position, so parameters must be added in the same order as the
        ' placeholders.
        queryString3 = "SELECT exercise,weight,set_number,reps FROM workout_ppc WHERE "
        queryString3 = queryString3 & "(date = ?"
        queryString3 = queryString3 & ") AND set_number!=0 ORDER BY exercise, set_number"
        SelectCommand3 = New System.Data.SqlServerCe.SqlCeCommand(queryString3, conn3)
        ' The date is passed as the combo's text, the same culture-formatted string LoadDate
        ' produced, and the comparison with the stored date column is left to the database.
        SelectCommand3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", cmbDate.Text))
        Dim myReader4 As System.Data.SqlServerCe.SqlCeDataReader = SelectCommand3.ExecuteReader

        ' CDate parses the combo text in the current culture. Text that is not a date raises
        ' InvalidCastException.
        longDate = CDate(cmbDate.Text)
        ' TextBox1a shows the chosen date in the long date form of the current culture.
        TextBox1a.Text = longDate.ToLongDateString()

        'Populate ListView
        Dim items As System.Windows.Forms.ListViewItem
        Dim repsValue As Integer
        Dim setValue As Integer

        ' Old rows are removed first, so a date change shows only the new date's sets. When the
        ' query finds nothing, the list is left empty while the date display is still updated
        ' above.
        lvwOrder.Items.Clear()
        While myReader4.Read
            ' Columns are read by name, so their order in the SELECT does not matter.
            Dim exercise As String = myReader4("exercise")
            items = New ListViewItem(exercise)
            ' Each value is assigned to an Integer before it is shown. A NULL in set_number,
            ' weight or reps cannot be converted and raises InvalidCastException, which stops the
            ' fill partway, with the rows read so far already in the list.
            setValue = myReader4("set_number")
            ' SubItems.Add takes text, so the Integer goes in as its decimal string; for example,
            ' set number 3 appears as "3" under the Set# column.
            items.SubItems.Add(setValue)
            Dim weightValue As Integer = myReader4("weight")
            items.SubItems.Add(weightValue)
            repsValue = myReader4("reps")
            items.SubItems.Add(repsValue)
            lvwOrder.Items.Add(items)
        End While
        myReader4.Close()
        conn3.Close()

    End Sub
    ''' <summary>
    ''' A new date reloads the list and the exercise choices, so cmbExercise only offers exercises
    ''' logged on that date.
    ''' </summary>
    Private Sub cmbDate_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDate.SelectedIndexChanged
        ' SelectedIndex is -1 when no date is selected. The views that depend on the date are then
        ' emptied rather than queried with blank text.
        If cmbDate.SelectedIndex = -1 Then
            lvwOrder.Items.Clear()
            cmbExercise.Items.Clear()
            TextBox1a.Text = " "
        Else
            ' Both calls read cmbDate.Text and open their own connections. The list is filled
            ' first, then the exercise choices are rebuilt, so the exercise combo always matches
            ' the date whose sets are listed.
            showDate()
            LoadExercise()
        End If

    End Sub
    ''' <summary>
    ''' Refresh rebuilds the date list and resets to page 0, so the next Save starts again at sets 1
    ''' to 3.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        LoadDate()
        savemoresetscounter = 0
    End Sub
    ''' <summary>
    ''' Edit Entry. It checks both selections and asks for confirmation. It then loads up to twelve
    ''' stored rows for the date and exercise into SET1 to REPS12 and shows the worksheet with the
    ''' first three. The date is checked first, so only one message appears when both are blank.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' VB's Or evaluates both sides, and a blank in either combo stops the edit before any
        ' database work is done or any slot is touched.
        If cmbDate.Text = "" Or cmbExercise.Text = "" Then
            If cmbDate.Text = "" Then
                ' Leaving out the Buttons argument gives a message with only an OK button. The
                ' handler then ends without clearing boxes or changing panels.
                MsgBox("Please select the date that you wish to edit.", , "Workout Wizard")
            ElseIf cmbExercise.Text = "" Then
                MsgBox("Please select the exercise that you wish to edit.", , "Workout Wizard")

            End If
        Else
            Dim response As MsgBoxResult
            ' The prompt shows the exercise and date exactly as they read in the combos. Only OK
            ' goes on; Cancel leaves the worksheet boxes, the slots and the visible panel as they
            ' were.
            response = MsgBox("Edit " & cmbExercise.Text & " entry made on " & cmbDate.Text & "?  Please SAVE the worksheet after the changes are made.", MsgBoxStyle.OkCancel, "Workout Wizard")
            If response = MsgBoxResult.Ok Then
                Dim myStr As String = ""
                ' The nine worksheet boxes are emptied before the load and filled again from the
                ' slots once the query has been read. A page left over from an earlier edit
                ' therefore does not show through.
                TextBox1.Text = ""
                TextBox2.Text = ""
                TextBox3.Text = ""
                TextBox4b.Text = ""
                TextBox5.Text = ""
                TextBox6.Text = ""
                TextBox7b.Text = ""
                TextBox8.Text = ""
                TextBox9.Text = ""

                Dim SelectCommand As System.Data.SqlServerCe.SqlCeCommand
                Dim conn As System.Data.SqlServerCe.SqlCeConnection
                conn = New System.Data.SqlServerCe.SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
                conn.Open()
                Dim queryString As String
                ' sCtr starts at 1 to match the slot numbers SET1 to SET12, so row n of the result
                ' goes to slot n.
                Dim sCtr As Integer = 1
                ' All twelve slots go back to 0 first. Without this, an earlier edit of an
                ' exercise with more sets would leave its later rows in slots this exercise does
                ' not reach, and those values would appear on the later pages of this edit.
                SET1 = 0 : WEIGHT1 = 0 : REPS1 = 0
                SET2 = 0 : WEIGHT2 = 0 : REPS2 = 0
                SET3 = 0 : WEIGHT3 = 0 : REPS3 = 0
                SET4 = 0 : WEIGHT4 = 0 : REPS4 = 0
                SET5 = 0 : WEIGHT5 = 0 : REPS5 = 0
                SET6 = 0 : WEIGHT6 = 0 : REPS6 = 0
                SET7 = 0 : WEIGHT7 = 0 : REPS7 = 0
                SET8 = 0 : WEIGHT8 = 0 : REPS8 = 0
                SET9 = 0 : WEIGHT9 = 0 : REPS9 = 0
                SET10 = 0 : WEIGHT10 = 0 : REPS10 = 0
                SET11 = 0 : WEIGHT11 = 0 : REPS11 = 0
                SET12 = 0 : WEIGHT12 = 0 : REPS12 = 0
                ' Unlike showDate, this query keeps set_number 0 rows unless weight and reps are
                ' 0 too (a blank line). Rows come back in set_number order and each takes the
                ' next slot, so sCtr counts rows, not set numbers. Rows past the twelfth are read
                ' and dropped.
                queryString = "SELECT weight,set_number,reps FROM workout_ppc WHERE "
                queryString = queryString & "(date = ?"
                queryString = queryString & ") AND "
                queryString = queryString & "(exercise = ?"
                queryString = queryString & ") AND NOT (set_number = 0 AND weight = 0 AND reps = 0) ORDER BY set_number"
                SelectCommand = New System.Data.SqlServerCe.SqlCeCommand(queryString, conn)
                ' Two placeholders, bound by position: the date text first, then the exercise
                ' name, matching their order in the WHERE clause.
                SelectCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", cmbDate.Text))
                SelectCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", cmbExercise.Text))
                Dim myReader As System.Data.SqlServerCe.SqlCeDataReader = SelectCommand.ExecuteReader
                While myReader.Read
                    ' The If chains split the twelve slots into four groups of three, one group
                    ' per worksheet page.
                    If sCtr = 1 Then
                        ' Example: stored sets 1, 2 and 4 give SET1 = 1, SET2 = 2 and SET3 = 4.
                        ' Page 0 then shows set 4 in its third row, and SET4 to SET12 stay 0, so
                        ' every later page opens with blank boxes.
                        SET1 = myReader("set_number")
                        WEIGHT1 = myReader("weight")
                        REPS1 = myReader("reps")
                    ElseIf sCtr = 2 Then
                        SET2 = myReader("set_number")
                        WEIGHT2 = myReader("weight")
                        REPS2 = myReader("reps")
                    ElseIf sCtr = 3 Then
                        SET3 = myReader("set_number")
                        WEIGHT3 = myReader("weight")
                        REPS3 = myReader("reps")
                    End If
                    If sCtr = 4 Then
                        SET4 = myReader("set_number")
                        WEIGHT4 = myReader("weight")
                        REPS4 = myReader("reps")
                    ElseIf sCtr = 5 Then
                        SET5 = myReader("set_number")
                        WEIGHT5 = myReader("weight")
                        REPS5 = myReader("reps")
                    ElseIf sCtr = 6 Then
                        SET6 = myReader("set_number")
                        WEIGHT6 = myReader("weight")
                        REPS6 = myReader("reps")
                    End If
                    If sCtr = 7 Then
                        SET7 = myReader("set_number")
                        WEIGHT7 = myReader("weight")
                        REPS7 = myReader("reps")
                    ElseIf sCtr = 8 Then
                        SET8 = myReader("set_number")
                        WEIGHT8 = myReader("weight")
                        REPS8 = myReader("reps")
                    ElseIf sCtr = 9 Then
                        SET9 = myReader("set_number")
                        WEIGHT9 = myReader("weight")
                        REPS9 = myReader("reps")
                    End If
                    If sCtr = 10 Then
                        SET10 = myReader("set_number")
                        WEIGHT10 = myReader("weight")
                        REPS10 = myReader("reps")
                    ElseIf sCtr = 11 Then
                        SET11 = myReader("set_number")
                        WEIGHT11 = myReader("weight")
                        REPS11 = myReader("reps")
                    ElseIf sCtr = 12 Then
                        SET12 = myReader("set_number")
                        WEIGHT12 = myReader("weight")
                        REPS12 = myReader("reps")
                    End If
                    ' The counter moves on for every row read, whether or not a branch matched.
                    ' Once it passes 12, no branch matches again for the rest of the result.
                    sCtr = sCtr + 1
                End While
                ' The reader is closed before its connection. From here on, the slots hold
                ' everything the later pages will display; none of them queries the database again
                ' for values.
                myReader.Close()
                conn.Close()
                ' edit_panel2 has the same location and size as edit_panel1, so bringing it to the
                ' front replaces the selection view.
                edit_panel2.BringToFront()
                ' The label shows which exercise the worksheet belongs to while edit_panel2 is in
                ' front, since the combos are hidden behind it.
                excLabel.Text = cmbExercise.Text
                ' exname holds the exercise name used by every save of this edit, including the
                ' later pages.
                exname = excLabel.Text
                ' Focus goes to TextBox1 so the first keypad press lands in the set box of row 1.
                TextBox1.Focus()

                ' Assigning an Integer to Text stores its decimal text; for example, SET1 = 0
                ' becomes "0", which the check below then turns into an empty box.
                TextBox1.Text = SET1
                ' TextBox1.Text = 0 compares the text as a number and gives a Boolean; CDbl turns
                ' True into -1. The If is taken exactly when the stored value is 0, and that zero
                ' is shown as a blank box. The same pattern repeats for every box loaded below and
                ' on each later page.
                If CDbl(TextBox1.Text = 0) Then
                    TextBox1.Text = ""
                End If

                TextBox2.Text = WEIGHT1
                If CDbl(TextBox2.Text = 0) Then
                    TextBox2.Text = ""
                End If
                TextBox3.Text = REPS1
                If CDbl(TextBox3.Text = 0) Then
                    TextBox3.Text = ""
                End If
                ' Row 2 starts here: SET2, WEIGHT2 and REPS2 go into TextBox4b, TextBox5 and
                ' TextBox6, each blanked when it holds 0.
                TextBox4b.Text = SET2
                If CDbl(TextBox4b.Text = 0) Then
                    TextBox4b.Text = ""
                End If
                TextBox5.Text = WEIGHT2
                If CDbl(TextBox5.Text = 0) Then
                    TextBox5.Text = ""
                End If
                TextBox6.Text = REPS2
                If CDbl(TextBox6.Text = 0) Then
                    TextBox6.Text = ""
                End If
                ' Row 3: SET3, WEIGHT3 and REPS3 go into TextBox7b, TextBox8 and TextBox9. Slots 4
                ' to 12 wait in their fields until a Yes answer after a save brings in the next
                ' page.
                TextBox7b.Text = SET3
                If CDbl(TextBox7b.Text = 0) Then
                    TextBox7b.Text = ""
                End If
                TextBox8.Text = WEIGHT3
                If CDbl(TextBox8.Text = 0) Then
                    TextBox8.Text = ""
                End If
                TextBox9.Text = REPS3
                If CDbl(TextBox9.Text = 0) Then
                    TextBox9.Text = ""
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills cmbExercise with the distinct exercises logged on the date in cmbDate, in alphabetical
    ''' order. Each name passes through dateCoverter1, a String field shared with LoadDate.
    ''' </summary>
    Private Sub LoadExercise()
        Dim SelectCommand3 As System.Data.SqlServerCe.SqlCeCommand
        Dim conn3 As System.Data.SqlServerCe.SqlCeConnection
        ' A connection separate from the one showDate used, opened and closed within this call.
        conn3 = New System.Data.SqlServerCe.SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
            conn3.Open()
        Dim queryString3 As String
        ' No space follows WHERE, but the opening parenthesis that comes next keeps the SQL tokens
        ' apart, so the statement still parses.
        queryString3 = "SELECT DISTINCT exercise FROM workout_ppc WHERE"
        queryString3 = queryString3 & "(date = ?"
        queryString3 = queryString3 & ") ORDER BY exercise ASC"
        SelectCommand3 = New System.Data.SqlServerCe.SqlCeCommand(queryString3, conn3)
        ' The only placeholder is bound to the combo's date text, the same value showDate used for
        ' the list.
        SelectCommand3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", cmbDate.Text))
        Dim myReader3 As System.Data.SqlServerCe.SqlCeDataReader = SelectCommand3.ExecuteReader

        'Get Exercises
        cmbExercise.Items.Clear()
        ' Each distinct name becomes one combo entry, in alphabetical order because of the ORDER
        ' BY. A date with no rows leaves the combo empty, and Edit Entry then asks for an
        ' exercise.
        While myReader3.Read
            dateCoverter1 = myReader3("exercise")
            cmbExercise.Items.Add(dateCoverter1)
        End While
        myReader3.Close()
        conn3.Close()


    End Sub

#End Region

    ''' <summary>
    ''' Set by showDate from the combo text and used for the long date display in TextBox1a.
    ''' </summary>
    Private longDate As Date
    Private longDate2 As Date

    Private testdateholder As String
    ''' <summary>
    ''' Scratch String reused by LoadDate and LoadExercise. Each loop pass overwrites it before
    ''' adding it to a combo, so its value never outlasts the current pass.
    ''' </summary>
    Private dateCoverter1 As String

#Region " Calculator code "
    ''' <summary>
    ''' Values read from the nine worksheet boxes, one row of three per set: 1, 4b and 7b hold set
    ''' numbers, 2, 5 and 8 weights, 3, 6 and 9 reps. The keypad keeps them current, and the page-0
    ''' save reads them again from the boxes.
    ''' </summary>
    Private textbox1Value As Integer
    Private textbox2Value As Integer
    Private textbox3Value As Integer
    Private textbox4bValue As Integer
    Private textbox5Value As Integer
    Private textbox6Value As Integer
    Private textbox7bValue As Integer
    Private textbox8Value As Integer
    Private textbox9Value As Integer
    ''' <summary>
    ''' 1 after a clear press has emptied one box; the next clear press then empties all nine. Any
    ''' digit press, or focus moving to another box, resets it to 0.
    ''' </summary>
    Private clrcounter As Integer = 0
    ''' <summary>
    ''' Set to 1 while a page save runs its inserts and prompt. Every page method returns it to 0,
    ''' both after the prompt and in the path that reports a database error.
    ''' </summary>
    Private savecounter As Integer = 0

    Private user_name As String
    ''' <summary>
    ''' The date parsed from cmbDate by each page save and bound to the DateTime parameter of all
    ''' three inserts on that page.
    ''' </summary>
    Private workout_date As Date
    ''' <summary>
    ''' A copy of exname made by each page save. It feeds the exercise parameter of the inserts and
    ''' both the success and the failure messages.
    ''' </summary>
    Private thisexercise As String
    Private exname As String
    Private newExercise As String

    ''' <summary>
    ''' The three rows written by the page-0 save, for sets 1 to 3.
    ''' </summary>
    Private exSet1 As Integer

    Private exWeight1 As Integer

    Private exReps1 As Integer

    Private exSet2 As Integer

    Private exWeight2 As Integer

    Private exReps2 As Integer

    Private exSet3 As Integer

    Private exWeight3 As Integer

    Private exReps3 As Integer

    ''' <summary>
    ''' SET1 to REPS12 hold up to twelve rows read by Button2_Click, in reader order. Each worksheet
    ''' page shows three of them; slots with no row are displayed as blank boxes wherever they hold
    ''' 0.
    ''' </summary>
    Private SET1 As Integer

    Private WEIGHT1 As Integer

    Private REPS1 As Integer

    Private SET2 As Integer

    Private WEIGHT2 As Integer

    Private REPS2 As Integer

    Private SET3 As Integer

    Private WEIGHT3 As Integer

    Private REPS3 As Integer

    Private SET4 As Integer

    Private WEIGHT4 As Integer

    Private REPS4 As Integer

    Private SET5 As Integer

    Private WEIGHT5 As Integer

    Private REPS5 As Integer

    Private SET6 As Integer

    Private WEIGHT6 As Integer

    Private REPS6 As Integer

    Private SET7 As Integer

    Private WEIGHT7 As Integer

    Private REPS7 As Integer

    Private SET8 As Integer

    Private WEIGHT8 As Integer

    Private REPS8 As Integer

    Private SET9 As Integer

    Private WEIGHT9 As Integer

    Private REPS9 As Integer

    Private SET10 As Integer

    Private WEIGHT10 As Integer

    Private REPS10 As Integer

    Private SET11 As Integer

    Private WEIGHT11 As Integer

    Private REPS11 As Integer

    Private SET12 As Integer

    Private WEIGHT12 As Integer

    Private REPS12 As Integer

#End Region

    ''' <summary>
    ''' Which three-set page of the worksheet is on screen: 0 is sets 1 to 3, 1 is sets 4 to 6, 2 is
    ''' sets 7 to 9, 3 is sets 10 to 12. PictureBox13_Clicked handles page 0 itself and passes other
    ''' values through savemoresets, savemoresets2 and savemoresets3. PictureBox15, Button1 and the
    ''' No answers reset it to 0.
    ''' </summary>
    Private savemoresetscounter As Integer = 0 'SAVE MORE SET

    ''' <summary>
    ''' Box values and rows for the page-1 save, sets 4 to 6.
    ''' </summary>
    Private textbox1Value2 As Integer
    Private textbox2Value2 As Integer
    Private textbox3Value2 As Integer
    Private textbox4bValue2 As Integer
    Private textbox5Value2 As Integer
    Private textbox6Value2 As Integer
    Private textbox7bValue2 As Integer
    Private textbox8Value2 As Integer
    Private textbox9Value2 As Integer

    Private exSet1b As Integer

    Private exWeight1b As Integer

    Private exReps1b As Integer

    Private exSet2b As Integer

    Private exWeight2b As Integer

    Private exReps2b As Integer

    Private exSet3b As Integer

    Private exWeight3b As Integer

    Private exReps3b As Integer

    ''' <summary>
    ''' Box values and rows for the page-2 save, sets 7 to 9.
    ''' </summary>
    Private textbox1Value3 As Integer
    Private textbox2Value3 As Integer
    Private textbox3Value3 As Integer
    Private textbox4bValue3 As Integer
    Private textbox5Value3 As Integer
    Private textbox6Value3 As Integer
    Private textbox7bValue3 As Integer
    Private textbox8Value3 As Integer
    Private textbox9Value3 As Integer

    Private exSet1c As Integer

    Private exWeight1c As Integer

    Private exReps1c As Integer

    Private exSet2c As Integer

    Private exWeight2c As Integer

    Private exReps2c As Integer

    Private exSet3c As Integer

    Private exWeight3c As Integer

    Private exReps3c As Integer

    ''' <summary>
    ''' Box values and rows for the page-3 save, sets 10 to 12.
    ''' </summary>
    Private textbox1Value4 As Integer
    Private textbox2Value4 As Integer
    Private textbox3Value4 As Integer
    Private textbox4bValue4 As Integer
    Private textbox5Value4 As Integer
    Private textbox6Value4 As Integer
    Private textbox7bValue4 As Integer
    Private textbox8Value4 As Integer
    Private textbox9Value4 As Integer

    Private exSet1d As Integer

    Private exWeight1d As Integer

    Private exReps1d As Integer

    Private exSet2d As Integer

    Private exWeight2d As Integer

    Private exReps2d As Integer

    Private exSet3d As Integer

    Private exWeight3d As Integer

    Private exReps3d As Integer

    ''' <summary>
    ''' Back key. It returns to the selection panel and resets to page 0. Nothing is saved.
    ''' </summary>
    Private Sub PictureBox15_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox15.Click
        savemoresetscounter = 0
        ' The worksheet boxes keep their text behind the selection panel, and the slot fields keep
        ' their values; Edit Entry empties and refills both before its next load.
        edit_panel1.BringToFront()

    End Sub

#Region " Calculator code "
    ''' <summary>
    ''' Digit key 1 of the on-screen pad. PictureBox2 to PictureBox9, and PictureBox10 for zero,
    ''' repeat this shape with their own digit. A PictureBox cannot take focus, so a tap leaves
    ''' focus in the text box being edited. Focused then picks that box as the target. If no
    ''' worksheet box has focus, the press only resets clrcounter.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Any digit press cancels a half-done clear-all, so emptying every box needs two clear
        ' presses in a row.
        clrcounter = 0
        ' Only one control can hold focus at a time, so at most one of these nine blocks runs for
        ' each press.
        If TextBox1.Focused Then

            TextBox1.Text = TextBox1.Text & "1"
            ' The text is compared as a number, which caps each box at 10000. When the new digit
            ' would take it past that, the box restarts from that digit alone. Example: "1000"
            ' then 5 gives "10005", which is over 10000, so the box becomes "5". "1000" then 0
            ' gives "10000", which is kept. The comparison gives a Boolean, CDbl turns True into
            ' -1, and If takes any nonzero value as true.
            If CDbl(TextBox1.Text > 10000) Then
                TextBox1.Text = "1"
            End If
            ' CInt turns the box text into the tracked value; for example, "251" gives 251. Text
            ' built only from keypad digits always converts.
            textbox1Value = CInt(TextBox1.Text)
        End If
        ' Row 1 weight box. The same append, cap and convert steps follow for each of the
        ' remaining seven boxes, each updating its own tracked value.
        If TextBox2.Focused Then

            TextBox2.Text = TextBox2.Text & "1"
            If CDbl(TextBox2.Text > 10000) Then
                TextBox2.Text = "1"

            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "1"
            If CDbl(TextBox3.Text > 10000) Then
                TextBox3.Text = "1"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "1"
            If CDbl(TextBox4b.Text > 10000) Then
                TextBox4b.Text = "1"

            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused Then

            TextBox5.Text = TextBox5.Text & "1"
            If CDbl(TextBox5.Text > 10000) Then
                TextBox5.Text = "1"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "1"
            If CDbl(TextBox6.Text > 10000) Then
                TextBox6.Text = "1"

            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused Then

            TextBox7b.Text = TextBox7b.Text & "1"
            If CDbl(TextBox7b.Text > 10000) Then
                TextBox7b.Text = "1"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused Then

            TextBox8.Text = TextBox8.Text & "1"
            If CDbl(TextBox8.Text > 10000) Then
                TextBox8.Text = "1"

            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused Then

            TextBox9.Text = TextBox9.Text & "1"
            If CDbl(TextBox9.Text > 10000) Then
                TextBox9.Text = "1"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit 2 follows the same steps as digit 1. Example: "2000" then 2 gives "20002", which is
    ''' over 10000, so the box restarts as "2" and its tracked value becomes 2.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0
        If TextBox1.Focused Then

            TextBox1.Text = TextBox1.Text & "2"
            If CDbl(TextBox1.Text > 10000) Then
                TextBox1.Text = "2"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused Then

            TextBox2.Text = TextBox2.Text & "2"
            If CDbl(TextBox2.Text > 10000) Then
                TextBox2.Text = "2"

            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused Then

            TextBox3.Text = TextBox3.Text & "2"
            If CDbl(TextBox3.Text > 10000) Then
                TextBox3.Text = "2"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused Then

            TextBox4b.Text = TextBox4b.Text & "2"
            If CDbl(TextBox4b.Text > 10000) Then
                TextBox4b.Text = "2"

            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused Then

            TextBox5.Text = TextBox5.Text & "2"
            If CDbl(TextBox5.Text > 10000) Then
                TextBox5.Text = "2"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused Then

            TextBox6.Text = TextBox6.Text & "2"
            If CDbl(TextBox6.Text > 10000) Then
                TextBox6.Text = "2"

            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused Then

            TextBox7b.Text = TextBox7b.Text & "2"
            If CDbl(TextBox7b.Text > 10000) Then
                TextBox7b.Text = "2"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused Then

            TextBox8.Text = TextBox8.Text & "2"
            If CDbl(TextBox8.Text > 10000) Then
                TextBox8.Text = "2"

            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused Then

            TextBox9.Text = TextBox9.Text & "2"
            If CDbl(TextBox9.Text > 10000) Then
                TextBox9.Text = "2"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit 3. Example: "999" then 3 gives "9993", which is under the cap, so it is kept and the
    ''' tracked value for the focused box becomes 9993.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0
        If TextBox1.Focused Then

            TextBox1.Text = TextBox1.Text & "3"
            If CDbl(TextBox1.Text > 10000) Then
                TextBox1.Text = "3"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused Then

            TextBox2.Text = TextBox2.Text & "3"
            If CDbl(TextBox2.Text > 10000) Then
                TextBox2.Text = "3"

            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused Then

            TextBox3.Text = TextBox3.Text & "3"
            If CDbl(TextBox3.Text > 10000) Then
                TextBox3.Text = "3"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused Then

            TextBox4b.Text = TextBox4b.Text & "3"
            If CDbl(TextBox4b.Text > 10000) Then
                TextBox4b.Text = "3"

            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused Then

            TextBox5.Text = TextBox5.Text & "3"
            If CDbl(TextBox5.Text > 10000) Then
                TextBox5.Text = "3"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused Then

            TextBox6.Text = TextBox6.Text & "3"
            If CDbl(TextBox6.Text > 10000) Then
                TextBox6.Text = "3"

            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused Then

            TextBox7b.Text = TextBox7b.Text & "3"
            If CDbl(TextBox7b.Text > 10000) Then
                TextBox7b.Text = "3"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused Then

            TextBox8.Text = TextBox8.Text & "3"
            If CDbl(TextBox8.Text > 10000) Then
                TextBox8.Text = "3"

            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused Then

            TextBox9.Text = TextBox9.Text & "3"
            If CDbl(TextBox9.Text > 10000) Then
                TextBox9.Text = "3"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit 4. Example: "1250" then 4 gives "12504", which is over the cap, so the box is reset to
    ''' "4" and the earlier digits are lost.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0
        If TextBox1.Focused Then

            TextBox1.Text = TextBox1.Text & "4"
            If CDbl(TextBox1.Text > 10000) Then
                TextBox1.Text = "4"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused Then

            TextBox2.Text = TextBox2.Text & "4"
            If CDbl(TextBox2.Text > 10000) Then
                TextBox2.Text = "4"

            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused Then

            TextBox3.Text = TextBox3.Text & "4"
            If CDbl(TextBox3.Text > 10000) Then
                TextBox3.Text = "4"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused Then

            TextBox4b.Text = TextBox4b.Text & "4"
            If CDbl(TextBox4b.Text > 10000) Then
                TextBox4b.Text = "4"

            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused Then

            TextBox5.Text = TextBox5.Text & "4"
            If CDbl(TextBox5.Text > 10000) Then
                TextBox5.Text = "4"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused Then

            TextBox6.Text = TextBox6.Text & "4"
            If CDbl(TextBox6.Text > 10000) Then
                TextBox6.Text = "4"

            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused Then

            TextBox7b.Text = TextBox7b.Text & "4"
            If CDbl(TextBox7b.Text > 10000) Then
                TextBox7b.Text = "4"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused Then

            TextBox8.Text = TextBox8.Text & "4"
            If CDbl(TextBox8.Text > 10000) Then
                TextBox8.Text = "4"

            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused Then

            TextBox9.Text = TextBox9.Text & "4"
            If CDbl(TextBox9.Text > 10000) Then
                TextBox9.Text = "4"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit 5. Example: "10" then 5 gives "105", which is well under the cap, and the tracked
    ''' value for that box becomes 105.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0
        If TextBox1.Focused Then

            TextBox1.Text = TextBox1.Text & "5"
            If CDbl(TextBox1.Text > 10000) Then
                TextBox1.Text = "5"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused Then

            TextBox2.Text = TextBox2.Text & "5"
            If CDbl(TextBox2.Text > 10000) Then
                TextBox2.Text = "5"

            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused Then

            TextBox3.Text = TextBox3.Text & "5"
            If CDbl(TextBox3.Text > 10000) Then
                TextBox3.Text = "5"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused Then

            TextBox4b.Text = TextBox4b.Text & "5"
            If CDbl(TextBox4b.Text > 10000) Then
                TextBox4b.Text = "5"

            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused Then

            TextBox5.Text = TextBox5.Text & "5"
            If CDbl(TextBox5.Text > 10000) Then
                TextBox5.Text = "5"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused Then

            TextBox6.Text = TextBox6.Text & "5"
            If CDbl(TextBox6.Text > 10000) Then
                TextBox6.Text = "5"

            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused Then

            TextBox7b.Text = TextBox7b.Text & "5"
            If CDbl(TextBox7b.Text > 10000) Then
                TextBox7b.Text = "5"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused Then

            TextBox8.Text = TextBox8.Text & "5"
            If CDbl(TextBox8.Text > 10000) Then
                TextBox8.Text = "5"

            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused Then

            TextBox9.Text = TextBox9.Text & "5"
            If CDbl(TextBox9.Text > 10000) Then
                TextBox9.Text = "5"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit 6. Example: "9999" then 6 gives "99996", which is over the cap, so the box becomes
    ''' "6". Because the test is strictly greater than 10000, the largest value a box can keep is
    ''' 10000 itself.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0
        If TextBox1.Focused Then

            TextBox1.Text = TextBox1.Text & "6"
            If CDbl(TextBox1.Text > 10000) Then
                TextBox1.Text = "6"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused Then

            TextBox2.Text = TextBox2.Text & "6"
            If CDbl(TextBox2.Text > 10000) Then
                TextBox2.Text = "6"

            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused Then

            TextBox3.Text = TextBox3.Text & "6"
            If CDbl(TextBox3.Text > 10000) Then
                TextBox3.Text = "6"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused Then

            TextBox4b.Text = TextBox4b.Text & "6"
            If CDbl(TextBox4b.Text > 10000) Then
                TextBox4b.Text = "6"

            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused Then

            TextBox5.Text = TextBox5.Text & "6"
            If CDbl(TextBox5.Text > 10000) Then
                TextBox5.Text = "6"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused Then

            TextBox6.Text = TextBox6.Text & "6"
            If CDbl(TextBox6.Text > 10000) Then
                TextBox6.Text = "6"

            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused Then

            TextBox7b.Text = TextBox7b.Text & "6"
            If CDbl(TextBox7b.Text > 10000) Then
                TextBox7b.Text = "6"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused Then

            TextBox8.Text = TextBox8.Text & "6"
            If CDbl(TextBox8.Text > 10000) Then
                TextBox8.Text = "6"

            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused Then

            TextBox9.Text = TextBox9.Text & "6"
            If CDbl(TextBox9.Text > 10000) Then
                TextBox9.Text = "6"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit 7. The cap compares the whole new number, not its length, so "1000" then 7 gives
    ''' "10007" and restarts as "7", while "999" then 7 keeps "9997".
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0
        If TextBox1.Focused Then

            TextBox1.Text = TextBox1.Text & "7"
            If CDbl(TextBox1.Text > 10000) Then
                TextBox1.Text = "7"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused Then

            TextBox2.Text = TextBox2.Text & "7"
            If CDbl(TextBox2.Text > 10000) Then
                TextBox2.Text = "7"

            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused Then

            TextBox3.Text = TextBox3.Text & "7"
            If CDbl(TextBox3.Text > 10000) Then
                TextBox3.Text = "7"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused Then

            TextBox4b.Text = TextBox4b.Text & "7"
            If CDbl(TextBox4b.Text > 10000) Then
                TextBox4b.Text = "7"

            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused Then

            TextBox5.Text = TextBox5.Text & "7"
            If CDbl(TextBox5.Text > 10000) Then
                TextBox5.Text = "7"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused Then

            TextBox6.Text = TextBox6.Text & "7"
            If CDbl(TextBox6.Text > 10000) Then
                TextBox6.Text = "7"

            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused Then

            TextBox7b.Text = TextBox7b.Text & "7"
            If CDbl(TextBox7b.Text > 10000) Then
                TextBox7b.Text = "7"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused Then

            TextBox8.Text = TextBox8.Text & "7"
            If CDbl(TextBox8.Text > 10000) Then
                TextBox8.Text = "7"

            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused Then

            TextBox9.Text = TextBox9.Text & "7"
            If CDbl(TextBox9.Text > 10000) Then
                TextBox9.Text = "7"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit 8. The same cap of 10000 applies to set, weight and reps boxes alike; none of the nine
    ''' boxes has a smaller limit.
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0
        If TextBox1.Focused Then

            TextBox1.Text = TextBox1.Text & "8"
            If CDbl(TextBox1.Text > 10000) Then
                TextBox1.Text = "8"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused Then

            TextBox2.Text = TextBox2.Text & "8"
            If CDbl(TextBox2.Text > 10000) Then
                TextBox2.Text = "8"

            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused Then

            TextBox3.Text = TextBox3.Text & "8"
            If CDbl(TextBox3.Text > 10000) Then
                TextBox3.Text = "8"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused Then

            TextBox4b.Text = TextBox4b.Text & "8"
            If CDbl(TextBox4b.Text > 10000) Then
                TextBox4b.Text = "8"

            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused Then

            TextBox5.Text = TextBox5.Text & "8"
            If CDbl(TextBox5.Text > 10000) Then
                TextBox5.Text = "8"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused Then

            TextBox6.Text = TextBox6.Text & "8"
            If CDbl(TextBox6.Text > 10000) Then
                TextBox6.Text = "8"

            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused Then

            TextBox7b.Text = TextBox7b.Text & "8"
            If CDbl(TextBox7b.Text > 10000) Then
                TextBox7b.Text = "8"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused Then

            TextBox8.Text = TextBox8.Text & "8"
            If CDbl(TextBox8.Text > 10000) Then
                TextBox8.Text = "8"

            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused Then

            TextBox9.Text = TextBox9.Text & "8"
            If CDbl(TextBox9.Text > 10000) Then
                TextBox9.Text = "8"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit 9. Example: "5" then 9 gives "59" and a tracked value of 59. The row and field that
    ''' change depend only on which box has focus.
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0
        If TextBox1.Focused Then

            TextBox1.Text = TextBox1.Text & "9"
            If CDbl(TextBox1.Text > 10000) Then
                TextBox1.Text = "9"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused Then

            TextBox2.Text = TextBox2.Text & "9"
            If CDbl(TextBox2.Text > 10000) Then
                TextBox2.Text = "9"

            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused Then

            TextBox3.Text = TextBox3.Text & "9"
            If CDbl(TextBox3.Text > 10000) Then
                TextBox3.Text = "9"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused Then

            TextBox4b.Text = TextBox4b.Text & "9"
            If CDbl(TextBox4b.Text > 10000) Then
                TextBox4b.Text = "9"

            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused Then

            TextBox5.Text = TextBox5.Text & "9"
            If CDbl(TextBox5.Text > 10000) Then
                TextBox5.Text = "9"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused Then

            TextBox6.Text = TextBox6.Text & "9"
            If CDbl(TextBox6.Text > 10000) Then
                TextBox6.Text = "9"

            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused Then

            TextBox7b.Text = TextBox7b.Text & "9"
            If CDbl(TextBox7b.Text > 10000) Then
                TextBox7b.Text = "9"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused Then

            TextBox8.Text = TextBox8.Text & "9"
            If CDbl(TextBox8.Text > 10000) Then
                TextBox8.Text = "9"

            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused Then

            TextBox9.Text = TextBox9.Text & "9"
            If CDbl(TextBox9.Text > 10000) Then
                TextBox9.Text = "9"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Zero key. Leading zeros stay in the text: pressing 0 and then 7 in an empty box gives "07",
    ''' which CInt reads as 7. "10000" then 0 gives "100000", which is over the cap, so the box
    ''' becomes "0".
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If TextBox1.Focused Then

            TextBox1.Text = TextBox1.Text & "0"
            If CDbl(TextBox1.Text > 10000) Then
                ' After an overflow this key leaves "0" in the box rather than a nonzero digit. A
                ' save stores that as 0, and a later reload shows it as a blank box.
                TextBox1.Text = "0"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused Then

            TextBox2.Text = TextBox2.Text & "0"
            If CDbl(TextBox2.Text > 10000) Then
                TextBox2.Text = "0"

            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused Then

            TextBox3.Text = TextBox3.Text & "0"
            If CDbl(TextBox3.Text > 10000) Then
                TextBox3.Text = "0"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused Then

            TextBox4b.Text = TextBox4b.Text & "0"
            If CDbl(TextBox4b.Text > 10000) Then
                TextBox4b.Text = "0"

            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused Then

            TextBox5.Text = TextBox5.Text & "0"
            If CDbl(TextBox5.Text > 10000) Then
                TextBox5.Text = "0"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused Then

            TextBox6.Text = TextBox6.Text & "0"
            If CDbl(TextBox6.Text > 10000) Then
                TextBox6.Text = "0"

            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused Then

            TextBox7b.Text = TextBox7b.Text & "0"
            If CDbl(TextBox7b.Text > 10000) Then
                TextBox7b.Text = "0"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused Then

            TextBox8.Text = TextBox8.Text & "0"
            If CDbl(TextBox8.Text > 10000) Then
                TextBox8.Text = "0"

            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused Then

            TextBox9.Text = TextBox9.Text & "0"
            If CDbl(TextBox9.Text > 10000) Then
                TextBox9.Text = "0"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Clear key. The first press empties only the focused box and sets clrcounter to 1. A second
    ''' press, with no digit or focus change in between, empties all nine boxes and returns focus to
    ''' TextBox1. The clear-all block must stay ahead of the per-box checks: those set clrcounter to
    ''' 1, so in the other order a single press would empty everything.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        ' The tracked values are zeroed along with their boxes, so all nine match the emptied
        ' text.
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
    ''' TextBox1 gets the same reset as the other boxes. It also fires when Edit Entry, a Yes answer
    ''' after a save or the clear-all move focus here, so each of those cancels a pending clear-all.
    ''' </summary>
    Private Sub TextBox1_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        clrcounter = 0
    End Sub
    ''' <summary>
    ''' Entering this box cancels a pending clear-all, so a second clear press only empties
    ''' everything while focus has stayed put. TextBox3 to TextBox9 have the same handler.
    ''' </summary>
    Private Sub TextBox2_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus
        clrcounter = 0
    End Sub
    Private Sub TextBox3_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.GotFocus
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
    Private Sub TextBox7b_Focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox7b.GotFocus
        clrcounter = 0
    End Sub
    Private Sub TextBox8_Focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox8.GotFocus
        clrcounter = 0
    End Sub

    Private Sub TextBox9_Focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox9.GotFocus
        clrcounter = 0
    End Sub

    ''' <summary>
    ''' Next key. It moves focus one box along set, weight and reps of row 1, then rows 2 and 3, and
    ''' wraps from TextBox9 to TextBox1. switchctr limits each press to one move. Without it,
    ''' focusing TextBox2 would make the next check true, and focus would run on down the chain.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' switchctr is a local variable, so each press starts at 0 and can move focus at most
        ' once, whatever order the checks run in.
        Dim switchctr As Integer = 0
        If TextBox1.Focused And switchctr = 0 Then
            TextBox2.Focus()
            switchctr = 1
        End If
        If TextBox2.Focused And switchctr = 0 Then
            TextBox3.Focus()
            switchctr = 1
        End If
        If TextBox3.Focused And switchctr = 0 Then
            TextBox4b.Focus()
            switchctr = 1
        End If
        If TextBox4b.Focused And switchctr = 0 Then
            TextBox5.Focus()
            switchctr = 1
        End If
        If TextBox5.Focused And switchctr = 0 Then
            TextBox6.Focus()
            switchctr = 1
        End If
        If TextBox6.Focused And switchctr = 0 Then
            TextBox7b.Focus()
            switchctr = 1
        End If
        If TextBox7b.Focused And switchctr = 0 Then
            TextBox8.Focus()
            switchctr = 1

        End If
        If TextBox8.Focused And switchctr = 0 Then
            TextBox9.Focus()
            switchctr = 1

        End If
        ' Example: from TextBox5 the press lands in TextBox6 and every later check is skipped;
        ' from TextBox9 it wraps to TextBox1. With no worksheet box focused, nothing moves.
        If TextBox9.Focused And switchctr = 0 Then
            TextBox1.Focus()
            switchctr = 1

        End If
    End Sub

#End Region


    ''' <summary>
    ''' Save key. It writes the three lines of the current page: first it deletes the stored rows
    ''' for the page's set numbers, then it inserts one row per worksheet line. Page 0 is handled
    ''' here; any other page value goes on to savemoresets.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        If savemoresetscounter = 0 Then ''SAVE MORE SET
            Dim SelectCommand2 As System.Data.SqlServerCe.SqlCeCommand
            Dim conn2 As System.Data.SqlServerCe.SqlCeConnection
            ' The three deletes share this connection, which is separate from the one the inserts
            ' use below and is closed before they start.
            conn2 = New System.Data.SqlServerCe.SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
            conn2.Open()
            Dim queryString2 As String
            ' Rows to replace are picked by date, exercise and this page's fixed set numbers 1, 2
            ' and 3, not by the numbers typed in the Set boxes. A line typed with another set
            ' number is inserted next to whatever is already stored under that number.
            queryString2 = "DELETE FROM workout_ppc WHERE "
            queryString2 = queryString2 & "(date = ?"
            queryString2 = queryString2 & ") AND "
            queryString2 = queryString2 & "(exercise = ?"
            queryString2 = queryString2 & ") AND "
            queryString2 = queryString2 & "(set_number = ' 1 "
            queryString2 = queryString2 & "')"
            ' Each delete gets a fresh command with its own two parameters, the date text first
            ' and then the exercise text, in placeholder order. The set number sits in the SQL
            ' text itself.
            SelectCommand2 = New System.Data.SqlServerCe.SqlCeCommand(queryString2, conn2)
            SelectCommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", cmbDate.Text))
            SelectCommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", cmbExercise.Text))
            Dim myReader3 As System.Data.SqlServerCe.SqlCeDataReader = SelectCommand2.ExecuteReader

            queryString2 = "DELETE FROM workout_ppc WHERE "
            queryString2 = queryString2 & "(date = ?"
            queryString2 = queryString2 & ") AND "
            queryString2 = queryString2 & "(exercise = ?"
            queryString2 = queryString2 & ") AND "
            queryString2 = queryString2 & "(set_number = ' 2 "
            queryString2 = queryString2 & "')"
            SelectCommand2 = New System.Data.SqlServerCe.SqlCeCommand(queryString2, conn2)
            SelectCommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", cmbDate.Text))
            SelectCommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", cmbExercise.Text))
            myReader3 = SelectCommand2.ExecuteReader

            queryString2 = "DELETE FROM workout_ppc WHERE "
            queryString2 = queryString2 & "(date = ?"
            queryString2 = queryString2 & ") AND "
            queryString2 = queryString2 & "(exercise = ?"
            queryString2 = queryString2 & ") AND "
            queryString2 = queryString2 & "(set_number = ' 3 "
            queryString2 = queryString2 & "')"
            SelectCommand2 = New System.Data.SqlServerCe.SqlCeCommand(queryString2, conn2)
            SelectCommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", cmbDate.Text))
            SelectCommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", cmbExercise.Text))
            myReader3 = SelectCommand2.ExecuteReader


            ' No transaction spans the deletes and the inserts. If an insert below fails, the
            ' stored rows for sets 1 to 3 are already gone, and only the rows inserted before the
            ' failure are present.
            myReader3.Close()
            conn2.Close()

            ' Set to 0 just before the test, so the write below always runs from this entry point.
            savecounter = 0
            If savecounter = 0 Then


                ' Marks the write as in progress until the prompt below has been answered or the
                ' save has failed.
                savecounter = 1
                Dim myStr As String = ""
                ' Blank lines are saved as zeros: set 0, weight 0, reps 0. showDate and Edit Entry
                ' leave such rows out, and the reload code shows 0 as a blank box, so an empty line
                ' stays empty after a save and reload.
                If TextBox1.Text = "" Then
                    ' Assigning 0 puts the text "0" in the box, so the CInt below has a number to
                    ' read and the empty line is stored as zeros.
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

                ' Precondition: each box holds only digits, as the keypad enters them. Any other
                ' text makes CInt raise InvalidCastException.
                textbox1Value = CInt(TextBox1.Text)
                textbox2Value = CInt(TextBox2.Text)
                textbox3Value = CInt(TextBox3.Text)
                textbox4bValue = CInt(TextBox4b.Text)
                textbox5Value = CInt(TextBox5.Text)
                textbox6Value = CInt(TextBox6.Text)
                textbox7bValue = CInt(TextBox7b.Text)
                textbox8Value = CInt(TextBox8.Text)
                textbox9Value = CInt(TextBox9.Text)

                ' The nine values become the three rows of page 0. Example: boxes 1, 2 and 3
                ' holding "1", "100" and "8" give row 1 with set 1, weight 100 and reps 8.
                exSet1 = textbox1Value
                exWeight1 = textbox2Value
                exReps1 = textbox3Value
                exSet2 = textbox4bValue
                exWeight2 = textbox5Value
                exReps2 = textbox6Value
                exSet3 = textbox7bValue
                exWeight3 = textbox8Value
                exReps3 = textbox9Value

                ' CDate uses the current culture, matching the text LoadDate put into the combo.
                ' The DateTime parameter receives this parsed value, while the deletes above pass
                ' the combo text itself.
                workout_date = CDate(cmbDate.Text)

                Dim response As MsgBoxResult
                Dim workoutDate As Date = workout_date

                ' Every row written here carries this fixed user_name. None of the reads on this
                ' screen filter by user_name.
                user_name = "xxx"
                ' The inserts take the exercise from exname, captured when Edit Entry was pressed.
                ' The deletes above read cmbExercise.Text directly. The two agree as long as the
                ' combo is not changed while edit_panel2 is in front.
                thisexercise = exname

                'Construct and establish the Connection
                '1
                Dim conn As System.Data.SqlServerCe.SqlCeConnection
                conn = Nothing

                Try
                    conn = New System.Data.SqlServerCe.SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
                    ' All three commands come from the same connection, so the single Open below
                    ' serves each of them.
                    Dim cmd As System.Data.SqlServerCe.SqlCeCommand = conn.CreateCommand
                    Dim cmd2 As System.Data.SqlServerCe.SqlCeCommand = conn.CreateCommand
                    Dim cmd3 As System.Data.SqlServerCe.SqlCeCommand = conn.CreateCommand

                    ' The three inserts share one connection, opened just before the first
                    ' ExecuteNonQuery. cmd2 and cmd3 rely on it still being open.
                    cmd.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                    'Construct the parameter
                    cmd.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("user_name", SqlDbType.NChar, 30))
                    cmd.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", SqlDbType.DateTime))
                    cmd.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", SqlDbType.NChar, 35))
                    cmd.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("set_number", SqlDbType.Int))
                    cmd.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("weight", SqlDbType.Int))
                    cmd.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("reps", SqlDbType.Int))
                    'costruct the value and the parameter
                    cmd.Parameters("user_name").Value = user_name
                    cmd.Parameters("date").Value = workout_date
                    cmd.Parameters("exercise").Value = thisexercise
                    cmd.Parameters("set_number").Value = exSet1
                    cmd.Parameters("weight").Value = exWeight1
                    cmd.Parameters("reps").Value = exReps1
                    ' Opened only after the first command is fully built. Every insert of this
                    ' page runs on this one open connection.
                    conn.Open()
                    ' If this insert throws, the two below do not run, so a failure can leave
                    ' fewer than three new rows for the page.
                    cmd.ExecuteNonQuery()

                    '2

                    cmd2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                    'Construct the parameter
                    cmd2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("user_name", SqlDbType.NChar, 30))
                    cmd2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", SqlDbType.DateTime))
                    cmd2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", SqlDbType.NChar, 35))
                    cmd2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("set_number", SqlDbType.Int))
                    cmd2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("weight", SqlDbType.Int))
                    cmd2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("reps", SqlDbType.Int))
                    'costruct the value and the parameter
                    cmd2.Parameters("user_name").Value = user_name
                    cmd2.Parameters("date").Value = workout_date
                    cmd2.Parameters("exercise").Value = thisexercise
                    cmd2.Parameters("set_number").Value = exSet2
                    cmd2.Parameters("weight").Value = exWeight2
                    cmd2.Parameters("reps").Value = exReps2

                    ' Row 2 of the page goes in with the same user, date and exercise values as
                    ' row 1; only the set, weight and reps differ.
                    cmd2.ExecuteNonQuery()

                    '3

                    cmd3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                    'Construct the parameter
                    cmd3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("user_name", SqlDbType.NChar, 30))
                    cmd3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", SqlDbType.DateTime))
                    cmd3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", SqlDbType.NChar, 35))
                    cmd3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("set_number", SqlDbType.Int))
                    cmd3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("weight", SqlDbType.Int))
                    cmd3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("reps", SqlDbType.Int))
                    'costruct the value and the parameter
                    cmd3.Parameters("user_name").Value = user_name
                    cmd3.Parameters("date").Value = workout_date
                    cmd3.Parameters("exercise").Value = thisexercise
                    cmd3.Parameters("set_number").Value = exSet3
                    cmd3.Parameters("weight").Value = exWeight3
                    cmd3.Parameters("reps").Value = exReps3
                    ' Row 3 completes the page. All three rows carry the same parsed date and the
                    ' same exercise name.
                    cmd3.ExecuteNonQuery()

                Catch exp As System.Data.SqlServerCe.SqlCeException
                    MsgBox("Your " & thisexercise & " sets could not be saved. " & exp.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                    ' Resetting savecounter and leaving early skips the prompt and keeps
                    ' savemoresetscounter at 0, so the next Save tries page 0 again. The Finally
                    ' block still runs before the method exits.
                    savecounter = 0
                    Exit Sub
                Finally
                    ' The state check covers a failure raised while building the commands, before
                    ' conn.Open ran.
                    If conn.State = ConnectionState.Open Then
                        conn.Close()
                    End If
                End Try

                ' Yes loads the stored sets 4 to 6 and moves to page 1. No returns to the
                ' selection panel and resets to page 0.
                response = MsgBox("Your " & thisexercise & " sets have been updated and saved. Will you be editing more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")
                If response = MsgBoxResult.Yes Then

                    ' The values for sets 4 to 6 come from the slots Button2_Click filled when the
                    ' edit began, not from the rows just written.
                    TextBox1.Text = SET4
                    TextBox2.Text = WEIGHT4
                    TextBox3.Text = REPS4

                    TextBox4b.Text = SET5
                    TextBox5.Text = WEIGHT5
                    TextBox6.Text = REPS5

                    TextBox7b.Text = SET6
                    TextBox8.Text = WEIGHT6
                    TextBox9.Text = REPS6

                    ' Each box is set once more from its slot, and a zero is then blanked, in the
                    ' same way as the Edit Entry load.
                    TextBox1.Text = SET4
                    If CDbl(TextBox1.Text = 0) Then
                        TextBox1.Text = ""
                    End If

                    TextBox2.Text = WEIGHT4
                    If CDbl(TextBox2.Text = 0) Then
                        TextBox2.Text = ""
                    End If
                    TextBox3.Text = REPS4
                    If CDbl(TextBox3.Text = 0) Then
                        TextBox3.Text = ""
                    End If
                    TextBox4b.Text = SET5
                    If CDbl(TextBox4b.Text = 0) Then
                        TextBox4b.Text = ""
                    End If
                    TextBox5.Text = WEIGHT5
                    If CDbl(TextBox5.Text = 0) Then
                        TextBox5.Text = ""
                    End If
                    TextBox6.Text = REPS5
                    If CDbl(TextBox6.Text = 0) Then
                        TextBox6.Text = ""
                    End If
                    TextBox7b.Text = SET6
                    If CDbl(TextBox7b.Text = 0) Then
                        TextBox7b.Text = ""
                    End If
                    TextBox8.Text = WEIGHT6
                    If CDbl(TextBox8.Text = 0) Then
                        TextBox8.Text = ""
                    End If
                    TextBox9.Text = REPS6
                    If CDbl(TextBox9.Text = 0) Then
                        TextBox9.Text = ""
                    End If
                    ' From here the next save goes to savemoresets, which writes sets 4 to 6.
                    savemoresetscounter = 1 'SAVE MORE SET
                    ' Focus returns to row 1's set box so the keypad can start on the new page
                    ' straight away.
                    TextBox1.Focus()
                End If

                If response = MsgBoxResult.No Then

                    savemoresetscounter = 0 'SAVE MORE SET
                    ' The next Edit Entry starts again at sets 1 to 3.
                    edit_panel1.BringToFront()
                End If

                ' Cleared for the next save, whichever of the two answers was given.
                savecounter = 0
            End If ''SAVE MORE SET
        Else
            ' Pages 1 to 3 are handled further down the chain: savemoresets takes page 1 and
            ' passes the other values on.
            savemoresets()
        End If
    End Sub


    'SAVE MORE SET
    Private Sub savemoresets()
        ' Page 1 of the worksheet. It replaces stored sets 4, 5 and 6 for the selected date and
        ' exercise with the three lines on screen, using the same steps as page 0 in
        ' PictureBox13_Clicked. Any other page value goes on to savemoresets2.
        If savemoresetscounter = 1 Then
            Dim SelectCommand2 As System.Data.SqlServerCe.SqlCeCommand
            Dim conn2 As System.Data.SqlServerCe.SqlCeConnection
            ' The delete connection for page 1, closed before the inserts open their own.
            conn2 = New System.Data.SqlServerCe.SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
            conn2.Open()
            Dim queryString2 As String

            queryString2 = "DELETE FROM workout_ppc WHERE "
            queryString2 = queryString2 & "(date = ?"
            queryString2 = queryString2 & ") AND "
            queryString2 = queryString2 & "(exercise = ?"
            queryString2 = queryString2 & ") AND "
            ' Set number 4 is the first of this page's fixed numbers; the next two deletes use 5
            ' and 6.
            queryString2 = queryString2 & "(set_number = ' 4 "
            queryString2 = queryString2 & "')"
            SelectCommand2 = New System.Data.SqlServerCe.SqlCeCommand(queryString2, conn2)
            SelectCommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", cmbDate.Text))
            SelectCommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", cmbExercise.Text))
            Dim myReader3 As System.Data.SqlServerCe.SqlCeDataReader = SelectCommand2.ExecuteReader

            queryString2 = "DELETE FROM workout_ppc WHERE "
            queryString2 = queryString2 & "(date = ?"
            queryString2 = queryString2 & ") AND "
            queryString2 = queryString2 & "(exercise = ?"
            queryString2 = queryString2 & ") AND "
            queryString2 = queryString2 & "(set_number = ' 5 "
            queryString2 = queryString2 & "')"
            SelectCommand2 = New System.Data.SqlServerCe.SqlCeCommand(queryString2, conn2)
            SelectCommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", cmbDate.Text))
            SelectCommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", cmbExercise.Text))
            myReader3 = SelectCommand2.ExecuteReader

            queryString2 = "DELETE FROM workout_ppc WHERE "
            queryString2 = queryString2 & "(date = ?"
            queryString2 = queryString2 & ") AND "
            queryString2 = queryString2 & "(exercise = ?"
            queryString2 = queryString2 & ") AND "
            queryString2 = queryString2 & "(set_number = ' 6 "
            queryString2 = queryString2 & "')"
            SelectCommand2 = New System.Data.SqlServerCe.SqlCeCommand(queryString2, conn2)
            SelectCommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", cmbDate.Text))
            SelectCommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", cmbExercise.Text))
            myReader3 = SelectCommand2.ExecuteReader


            ' As on page 0, the deletes for sets 4 to 6 are complete before any insert starts, so
            ' an insert failure leaves those sets removed.
            myReader3.Close()
            conn2.Close()

            ' savecounter is 1 only while a page is being written and goes back to 0 at the end.
            If savecounter = 0 Then


                savecounter = 1
                Dim myStr As String = ""
                ' Blank boxes are turned into "0" in the same way as on page 0, so blank lines on
                ' this page are stored as zero rows, which showDate and Edit Entry leave out.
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

                ' Page 1 converts into its own fields, textbox1Value2 onward, which are separate
                ' from the values the keypad keeps up to date.
                textbox1Value2 = CInt(TextBox1.Text)
                textbox2Value2 = CInt(TextBox2.Text)
                textbox3Value2 = CInt(TextBox3.Text)
                textbox4bValue2 = CInt(TextBox4b.Text)
                textbox5Value2 = CInt(TextBox5.Text)
                textbox6Value2 = CInt(TextBox6.Text)
                textbox7bValue2 = CInt(TextBox7b.Text)
                textbox8Value2 = CInt(TextBox8.Text)
                textbox9Value2 = CInt(TextBox9.Text)

                ' The copies become the rows for sets 4 to 6 in screen order. The number typed in
                ' each Set box, not the row position, decides the set_number stored.
                exSet1b = textbox1Value2
                exWeight1b = textbox2Value2
                exReps1b = textbox3Value2
                exSet2b = textbox4bValue2
                exWeight2b = textbox5Value2
                exReps2b = textbox6Value2
                exSet3b = textbox7bValue2
                exWeight3b = textbox8Value2
                exReps3b = textbox9Value2


                    ' Parsed again from the combo, which the worksheet code here does not touch,
                    ' so every page of one edit writes the same date.
                    workout_date = CDate(cmbDate.Text)

                    Dim response As MsgBoxResult
                    Dim workoutDate As Date = workout_date

                    user_name = "xxx"
                    ' exname still holds the name captured by Edit Entry, so the page-1 rows use
                    ' the same exercise as the page-0 rows.
                    thisexercise = exname

                    'Construct and establish the Connection
                    '1
                    Dim conn As System.Data.SqlServerCe.SqlCeConnection
                    conn = Nothing

                    Try
                        ' A new connection for the inserts, built inside the Try so that a
                        ' database error reaches the message in the Catch.
                        conn = New System.Data.SqlServerCe.SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
                        Dim cmd As System.Data.SqlServerCe.SqlCeCommand = conn.CreateCommand
                        Dim cmd2 As System.Data.SqlServerCe.SqlCeCommand = conn.CreateCommand
                        Dim cmd3 As System.Data.SqlServerCe.SqlCeCommand = conn.CreateCommand

                        cmd.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                        'Construct the parameter
                        cmd.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("user_name", SqlDbType.NChar, 30))
                        cmd.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", SqlDbType.DateTime))
                        cmd.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", SqlDbType.NChar, 35))
                        cmd.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("set_number", SqlDbType.Int))
                        cmd.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("weight", SqlDbType.Int))
                        cmd.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("reps", SqlDbType.Int))
                        'costruct the value and the parameter
                        cmd.Parameters("user_name").Value = user_name
                        cmd.Parameters("date").Value = workout_date
                        cmd.Parameters("exercise").Value = thisexercise
                        cmd.Parameters("set_number").Value = exSet1b
                        cmd.Parameters("weight").Value = exWeight1b
                        cmd.Parameters("reps").Value = exReps1b
                        ' Opened after the first command is ready; cmd2 and cmd3 reuse it without
                        ' opening again.
                        conn.Open()
                        cmd.ExecuteNonQuery()

                        '2

                        cmd2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                        'Construct the parameter
                        cmd2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("user_name", SqlDbType.NChar, 30))
                        cmd2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", SqlDbType.DateTime))
                        cmd2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", SqlDbType.NChar, 35))
                        cmd2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("set_number", SqlDbType.Int))
                        cmd2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("weight", SqlDbType.Int))
                        cmd2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("reps", SqlDbType.Int))
                        'costruct the value and the parameter
                        cmd2.Parameters("user_name").Value = user_name
                        cmd2.Parameters("date").Value = workout_date
                        cmd2.Parameters("exercise").Value = thisexercise
                        cmd2.Parameters("set_number").Value = exSet2b
                        cmd2.Parameters("weight").Value = exWeight2b
                        cmd2.Parameters("reps").Value = exReps2b

                        ' The second line of the page, stored with exSet2b as its set number.
                        cmd2.ExecuteNonQuery()

                        '3

                        cmd3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                        'Construct the parameter
                        cmd3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("user_name", SqlDbType.NChar, 30))
                        cmd3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", SqlDbType.DateTime))
                        cmd3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", SqlDbType.NChar, 35))
                        cmd3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("set_number", SqlDbType.Int))
                        cmd3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("weight", SqlDbType.Int))
                        cmd3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("reps", SqlDbType.Int))
                        'costruct the value and the parameter
                        cmd3.Parameters("user_name").Value = user_name
                        cmd3.Parameters("date").Value = workout_date
                        cmd3.Parameters("exercise").Value = thisexercise
                        cmd3.Parameters("set_number").Value = exSet3b
                        cmd3.Parameters("weight").Value = exWeight3b
                        cmd3.Parameters("reps").Value = exReps3b
                        ' The third line. After it, the page has three new rows, numbered by
                        ' whatever was typed in the Set boxes.
                        cmd3.ExecuteNonQuery()

                    Catch exp As System.Data.SqlServerCe.SqlCeException
                        MsgBox("Your " & thisexercise & " sets could not be saved. " & exp.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                        savecounter = 0
                        Exit Sub
                    Finally
                        If conn.State = ConnectionState.Open Then
                            conn.Close()
                        End If
                    End Try

                    response = MsgBox("Your " & thisexercise & " sets have been updated and saved. Will you be editing more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")
                ' Yes loads the stored sets 7 to 9 and moves to page 2. No returns to the
                ' selection panel and resets to page 0.
                If response = MsgBoxResult.Yes Then

                    ' SET7 to REPS9 were filled by Edit Entry from the seventh to ninth rows of
                    ' its result, in reader order. Each box is filled and then blanked if it holds
                    ' 0.
                    TextBox1.Text = SET7
                    If CDbl(TextBox1.Text = 0) Then
                        TextBox1.Text = ""
                    End If

                    TextBox2.Text = WEIGHT7
                    If CDbl(TextBox2.Text = 0) Then
                        TextBox2.Text = ""
                    End If
                    TextBox3.Text = REPS7
                    If CDbl(TextBox3.Text = 0) Then
                        TextBox3.Text = ""
                    End If
                    TextBox4b.Text = SET8
                    If CDbl(TextBox4b.Text = 0) Then
                        TextBox4b.Text = ""
                    End If
                    TextBox5.Text = WEIGHT8
                    If CDbl(TextBox5.Text = 0) Then
                        TextBox5.Text = ""
                    End If
                    TextBox6.Text = REPS8
                    If CDbl(TextBox6.Text = 0) Then
                        TextBox6.Text = ""
                    End If
                    TextBox7b.Text = SET9
                    If CDbl(TextBox7b.Text = 0) Then
                        TextBox7b.Text = ""
                    End If
                    TextBox8.Text = WEIGHT9
                    If CDbl(TextBox8.Text = 0) Then
                        TextBox8.Text = ""
                    End If
                    TextBox9.Text = REPS9
                    If CDbl(TextBox9.Text = 0) Then
                        TextBox9.Text = ""
                    End If
                    ' The next save goes to savemoresets2, which writes sets 7 to 9.
                    savemoresetscounter = 2 'SAVE MORE SET
                    ' Focus goes back to row 1, ready for the first digit on page 2.
                    TextBox1.Focus()
                End If

                ' No ends the edit: the page counter goes back to 0 and the selection panel comes
                ' to the front, as after page 0.
                If response = MsgBoxResult.No Then

                    savemoresetscounter = 0 'SAVE MORE SET
                    edit_panel1.BringToFront()
                End If

                ' Cleared for the next save, whichever answer was given.
                savecounter = 0
            End If
        Else
            ' Pages 2 and 3 go to savemoresets2, which handles 2 and passes 3 on.
            savemoresets2()
        End If
    End Sub

    'SAVE MORE SET
    Private Sub savemoresets2()
        ' Page 2: replaces stored sets 7, 8 and 9 in the same way. Any other page value goes on to
        ' savemoresets3.
        If savemoresetscounter = 2 Then


            Dim SelectCommand2 As System.Data.SqlServerCe.SqlCeCommand
            Dim conn2 As System.Data.SqlServerCe.SqlCeConnection
            conn2 = New System.Data.SqlServerCe.SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
            ' The delete connection for page 2, used only by the three deletes.
            conn2.Open()
            Dim queryString2 As String

            queryString2 = "DELETE FROM workout_ppc WHERE "
            queryString2 = queryString2 & "(date = ?"
            queryString2 = queryString2 & ") AND "
            queryString2 = queryString2 & "(exercise = ?"
            queryString2 = queryString2 & ") AND "
            ' This page's fixed numbers are 7, 8 and 9, whatever the Set boxes hold.
            queryString2 = queryString2 & "(set_number = ' 7 "
            queryString2 = queryString2 & "')"
            SelectCommand2 = New System.Data.SqlServerCe.SqlCeCommand(queryString2, conn2)
            SelectCommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", cmbDate.Text))
            SelectCommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", cmbExercise.Text))
            Dim myReader3 As System.Data.SqlServerCe.SqlCeDataReader = SelectCommand2.ExecuteReader

            queryString2 = "DELETE FROM workout_ppc WHERE "
            queryString2 = queryString2 & "(date = ?"
            queryString2 = queryString2 & ") AND "
            queryString2 = queryString2 & "(exercise = ?"
            queryString2 = queryString2 & ") AND "
            queryString2 = queryString2 & "(set_number = ' 8 "
            queryString2 = queryString2 & "')"
            SelectCommand2 = New System.Data.SqlServerCe.SqlCeCommand(queryString2, conn2)
            SelectCommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", cmbDate.Text))
            SelectCommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", cmbExercise.Text))
            myReader3 = SelectCommand2.ExecuteReader

            queryString2 = "DELETE FROM workout_ppc WHERE "
            queryString2 = queryString2 & "(date = ?"
            queryString2 = queryString2 & ") AND "
            queryString2 = queryString2 & "(exercise = ?"
            queryString2 = queryString2 & ") AND "
            queryString2 = queryString2 & "(set_number = ' 9 "
            queryString2 = queryString2 & "')"
            SelectCommand2 = New System.Data.SqlServerCe.SqlCeCommand(queryString2, conn2)
            SelectCommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", cmbDate.Text))
            SelectCommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", cmbExercise.Text))
            myReader3 = SelectCommand2.ExecuteReader


            ' The deletes for sets 7 to 9 are finished before the inserts below begin.
            myReader3.Close()
            conn2.Close()

            If savecounter = 0 Then


                savecounter = 1
                Dim myStr As String = ""
                ' Blank boxes become "0" before conversion, so empty lines on page 2 are stored as
                ' zero rows.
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

                ' Page-2 values are kept in the Value3 fields, apart from those of the other
                ' pages.
                textbox1Value3 = CInt(TextBox1.Text)
                textbox2Value3 = CInt(TextBox2.Text)
                textbox3Value3 = CInt(TextBox3.Text)
                textbox4bValue3 = CInt(TextBox4b.Text)
                textbox5Value3 = CInt(TextBox5.Text)
                textbox6Value3 = CInt(TextBox6.Text)
                textbox7bValue3 = CInt(TextBox7b.Text)
                textbox8Value3 = CInt(TextBox8.Text)
                textbox9Value3 = CInt(TextBox9.Text)

                ' The rows for sets 7 to 9, taken in screen order from the three worksheet lines.
                exSet1c = textbox1Value3
                exWeight1c = textbox2Value3
                exReps1c = textbox3Value3
                exSet2c = textbox4bValue3
                exWeight2c = textbox5Value3
                exReps2c = textbox6Value3
                exSet3c = textbox7bValue3
                exWeight3c = textbox8Value3
                exReps3c = textbox9Value3

  
                ' The same culture-dependent parse of the combo text as on the earlier pages. Text
                ' that is not a date raises InvalidCastException before any insert runs.
                workout_date = CDate(cmbDate.Text)
                Dim response As MsgBoxResult
                Dim workoutDate As Date = workout_date

                user_name = "xxx"
                ' The exercise name comes from exname, captured when the edit began.
                thisexercise = exname

                'Construct and establish the Connection
                '1
                Dim conn As System.Data.SqlServerCe.SqlCeConnection
                conn = Nothing

                Try
                    ' The insert connection for page 2, created inside the Try.
                    conn = New System.Data.SqlServerCe.SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
                    Dim cmd As System.Data.SqlServerCe.SqlCeCommand = conn.CreateCommand
                    Dim cmd2 As System.Data.SqlServerCe.SqlCeCommand = conn.CreateCommand
                    Dim cmd3 As System.Data.SqlServerCe.SqlCeCommand = conn.CreateCommand

                    cmd.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                    'Construct the parameter
                    cmd.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("user_name", SqlDbType.NChar, 30))
                    cmd.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", SqlDbType.DateTime))
                    cmd.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", SqlDbType.NChar, 35))
                    cmd.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("set_number", SqlDbType.Int))
                    cmd.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("weight", SqlDbType.Int))
                    cmd.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("reps", SqlDbType.Int))
                    'costruct the value and the parameter
                    cmd.Parameters("user_name").Value = user_name
                    cmd.Parameters("date").Value = workout_date
                    cmd.Parameters("exercise").Value = thisexercise
                    cmd.Parameters("set_number").Value = exSet1c
                    cmd.Parameters("weight").Value = exWeight1c
                    cmd.Parameters("reps").Value = exReps1c
                    ' Opened once for all three inserts of this page.
                    conn.Open()
                    cmd.ExecuteNonQuery()

                    '2

                    cmd2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                    'Construct the parameter
                    cmd2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("user_name", SqlDbType.NChar, 30))
                    cmd2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", SqlDbType.DateTime))
                    cmd2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", SqlDbType.NChar, 35))
                    cmd2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("set_number", SqlDbType.Int))
                    cmd2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("weight", SqlDbType.Int))
                    cmd2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("reps", SqlDbType.Int))
                    'costruct the value and the parameter
                    cmd2.Parameters("user_name").Value = user_name
                    cmd2.Parameters("date").Value = workout_date
                    cmd2.Parameters("exercise").Value = thisexercise
                    cmd2.Parameters("set_number").Value = exSet2c
                    cmd2.Parameters("weight").Value = exWeight2c
                    cmd2.Parameters("reps").Value = exReps2c

                    ' The second row of page 2.
                    cmd2.ExecuteNonQuery()

                    '3

                    cmd3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                    'Construct the parameter
                    cmd3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("user_name", SqlDbType.NChar, 30))
                    cmd3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", SqlDbType.DateTime))
                    cmd3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", SqlDbType.NChar, 35))
                    cmd3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("set_number", SqlDbType.Int))
                    cmd3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("weight", SqlDbType.Int))
                    cmd3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("reps", SqlDbType.Int))
                    'costruct the value and the parameter
                    cmd3.Parameters("user_name").Value = user_name
                    cmd3.Parameters("date").Value = workout_date
                    cmd3.Parameters("exercise").Value = thisexercise
                    cmd3.Parameters("set_number").Value = exSet3c
                    cmd3.Parameters("weight").Value = exWeight3c
                    cmd3.Parameters("reps").Value = exReps3c
                    ' The third row of page 2.
                    cmd3.ExecuteNonQuery()

                Catch exp As System.Data.SqlServerCe.SqlCeException
                    MsgBox("Your " & thisexercise & " sets could not be saved. " & exp.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                    savecounter = 0
                    Exit Sub
                Finally
                    If conn.State = ConnectionState.Open Then
                        conn.Close()
                    End If
                End Try
                response = MsgBox("Your " & thisexercise & " sets have been updated and saved. Will you be editing more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")
                ' Yes loads the stored sets 10 to 12 and moves to page 3, the last page. No
                ' returns to the selection panel.
                If response = MsgBoxResult.Yes Then

                    ' The last group of slots, SET10 to REPS12, fills this page. Slots with no
                    ' stored row hold 0 and show as blank boxes.
                    TextBox1.Text = SET10
                    If CDbl(TextBox1.Text = 0) Then
                        TextBox1.Text = ""
                    End If

                    TextBox2.Text = WEIGHT10
                    If CDbl(TextBox2.Text = 0) Then
                        TextBox2.Text = ""
                    End If
                    TextBox3.Text = REPS10
                    If CDbl(TextBox3.Text = 0) Then
                        TextBox3.Text = ""
                    End If
                    TextBox4b.Text = SET11
                    If CDbl(TextBox4b.Text = 0) Then
                        TextBox4b.Text = ""
                    End If
                    TextBox5.Text = WEIGHT11
                    If CDbl(TextBox5.Text = 0) Then
                        TextBox5.Text = ""
                    End If
                    TextBox6.Text = REPS11
                    If CDbl(TextBox6.Text = 0) Then
                        TextBox6.Text = ""
                    End If
                    TextBox7b.Text = SET12
                    If CDbl(TextBox7b.Text = 0) Then
                        TextBox7b.Text = ""
                    End If
                    TextBox8.Text = WEIGHT12
                    If CDbl(TextBox8.Text = 0) Then
                        TextBox8.Text = ""
                    End If
                    TextBox9.Text = REPS12
                    If CDbl(TextBox9.Text = 0) Then
                        TextBox9.Text = ""
                    End If
                    TextBox1.Focus()
                    ' The next save goes to savemoresets3, which writes sets 10 to 12.
                    savemoresetscounter = 3 'SAVE MORE SET
                End If

                ' No ends the edit here, before the last page, and resets the counter to page 0.
                If response = MsgBoxResult.No Then

                    savemoresetscounter = 0 'SAVE MORE SET
                    edit_panel1.BringToFront()
                End If

                savecounter = 0
            End If ''SAVE MORE SET
        Else
            ' Page 3 goes on to savemoresets3.
            savemoresets3()
        End If
    End Sub
    'SAVE MORE SET
    Private Sub savemoresets3()  'SAVE MORE SET
        ' Page 3, the last. It replaces stored sets 10, 11 and 12. There is no later page, so the
        ' closing prompt offers OK or Cancel instead of asking about more sets.
        If savemoresetscounter = 3 Then
            Dim SelectCommand2 As System.Data.SqlServerCe.SqlCeCommand
            Dim conn2 As System.Data.SqlServerCe.SqlCeConnection
            conn2 = New System.Data.SqlServerCe.SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
            ' The delete connection for the last page.
            conn2.Open()
            Dim queryString2 As String

            queryString2 = "DELETE FROM workout_ppc WHERE "
            queryString2 = queryString2 & "(date = ?"
            queryString2 = queryString2 & ") AND "
            queryString2 = queryString2 & "(exercise = ?"
            queryString2 = queryString2 & ") AND "
            ' The fixed set numbers for this page are 10, 11 and 12.
            queryString2 = queryString2 & "(set_number = ' 10 "
            queryString2 = queryString2 & "')"
            SelectCommand2 = New System.Data.SqlServerCe.SqlCeCommand(queryString2, conn2)
            SelectCommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", cmbDate.Text))
            SelectCommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", cmbExercise.Text))
            Dim myReader3 As System.Data.SqlServerCe.SqlCeDataReader = SelectCommand2.ExecuteReader

            queryString2 = "DELETE FROM workout_ppc WHERE "
            queryString2 = queryString2 & "(date = ?"
            queryString2 = queryString2 & ") AND "
            queryString2 = queryString2 & "(exercise = ?"
            queryString2 = queryString2 & ") AND "
            queryString2 = queryString2 & "(set_number = ' 11 "
            queryString2 = queryString2 & "')"
            SelectCommand2 = New System.Data.SqlServerCe.SqlCeCommand(queryString2, conn2)
            SelectCommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", cmbDate.Text))
            SelectCommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", cmbExercise.Text))
            myReader3 = SelectCommand2.ExecuteReader

            queryString2 = "DELETE FROM workout_ppc WHERE "
            queryString2 = queryString2 & "(date = ?"
            queryString2 = queryString2 & ") AND "
            queryString2 = queryString2 & "(exercise = ?"
            queryString2 = queryString2 & ") AND "
            queryString2 = queryString2 & "(set_number = ' 12 "
            queryString2 = queryString2 & "')"
            SelectCommand2 = New System.Data.SqlServerCe.SqlCeCommand(queryString2, conn2)
            SelectCommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", cmbDate.Text))
            SelectCommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", cmbExercise.Text))
            myReader3 = SelectCommand2.ExecuteReader


            ' The deletes are done; the last page's inserts follow on their own connection.
            myReader3.Close()
            conn2.Close()

            If savecounter = 0 Then


                savecounter = 1
                Dim myStr As String = ""
                ' Blanks become "0", so a line left empty on the last page is still written as a
                ' zero row.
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

                ' Last-page values are kept in the Value4 fields.
                textbox1Value4 = CInt(TextBox1.Text)
                textbox2Value4 = CInt(TextBox2.Text)
                textbox3Value4 = CInt(TextBox3.Text)
                textbox4bValue4 = CInt(TextBox4b.Text)
                textbox5Value4 = CInt(TextBox5.Text)
                textbox6Value4 = CInt(TextBox6.Text)
                textbox7bValue4 = CInt(TextBox7b.Text)
                textbox8Value4 = CInt(TextBox8.Text)
                textbox9Value4 = CInt(TextBox9.Text)

                ' The rows for sets 10 to 12, in screen order.
                exSet1d = textbox1Value4
                exWeight1d = textbox2Value4
                exReps1d = textbox3Value4
                exSet2d = textbox4bValue4
                exWeight2d = textbox5Value4
                exReps2d = textbox6Value4
                exSet3d = textbox7bValue4
                exWeight3d = textbox8Value4
                exReps3d = textbox9Value4

                ' Parsed from the combo text, as on every page.
                workout_date = CDate(cmbDate.Text)
                Dim response As MsgBoxResult
                Dim workoutDate As Date = workout_date

                'Insert data into table(s).
                user_name = "xxx"
                ' The exercise comes from exname, shared with all earlier pages of this edit.
                thisexercise = exname

                'Construct and establish the Connection
                '1
                Dim conn As System.Data.SqlServerCe.SqlCeConnection
                conn = Nothing

                Try
                    ' The insert connection for the last page.
                    conn = New System.Data.SqlServerCe.SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
                    Dim cmd As System.Data.SqlServerCe.SqlCeCommand = conn.CreateCommand
                    Dim cmd2 As System.Data.SqlServerCe.SqlCeCommand = conn.CreateCommand
                    Dim cmd3 As System.Data.SqlServerCe.SqlCeCommand = conn.CreateCommand

                    cmd.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                    'Construct the parameter
                    cmd.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("user_name", SqlDbType.NChar, 30))
                    cmd.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", SqlDbType.DateTime))
                    cmd.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", SqlDbType.NChar, 35))
                    cmd.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("set_number", SqlDbType.Int))
                    cmd.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("weight", SqlDbType.Int))
                    cmd.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("reps", SqlDbType.Int))
                    'costruct the value and the parameter
                    cmd.Parameters("user_name").Value = user_name
                    cmd.Parameters("date").Value = workout_date
                    cmd.Parameters("exercise").Value = thisexercise
                    cmd.Parameters("set_number").Value = exSet1d
                    cmd.Parameters("weight").Value = exWeight1d
                    cmd.Parameters("reps").Value = exReps1d
                    ' A single open serves all three inserts.
                    conn.Open()
                    cmd.ExecuteNonQuery()

                    '2

                    cmd2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                    'Construct the parameter
                    cmd2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("user_name", SqlDbType.NChar, 30))
                    cmd2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", SqlDbType.DateTime))
                    cmd2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", SqlDbType.NChar, 35))
                    cmd2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("set_number", SqlDbType.Int))
                    cmd2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("weight", SqlDbType.Int))
                    cmd2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("reps", SqlDbType.Int))
                    'costruct the value and the parameter
                    cmd2.Parameters("user_name").Value = user_name
                    cmd2.Parameters("date").Value = workout_date
                    cmd2.Parameters("exercise").Value = thisexercise
                    cmd2.Parameters("set_number").Value = exSet2d
                    cmd2.Parameters("weight").Value = exWeight2d
                    cmd2.Parameters("reps").Value = exReps2d

                    ' The second row of the last page.
                    cmd2.ExecuteNonQuery()

                    '3

                    cmd3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                    'Construct the parameter
                    cmd3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("user_name", SqlDbType.NChar, 30))
                    cmd3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", SqlDbType.DateTime))
                    cmd3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", SqlDbType.NChar, 35))
                    cmd3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("set_number", SqlDbType.Int))
                    cmd3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("weight", SqlDbType.Int))
                    cmd3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("reps", SqlDbType.Int))
                    'costruct the value and the parameter
                    cmd3.Parameters("user_name").Value = user_name
                    cmd3.Parameters("date").Value = workout_date
                    cmd3.Parameters("exercise").Value = thisexercise
                    cmd3.Parameters("set_number").Value = exSet3d
                    cmd3.Parameters("weight").Value = exWeight3d
                    cmd3.Parameters("reps").Value = exReps3d
                    ' The third and final row of this edit's last page.
                    cmd3.ExecuteNonQuery()

                Catch exp As System.Data.SqlServerCe.SqlCeException
                    MsgBox("Your " & thisexercise & " sets could not be saved. " & exp.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                    savecounter = 0
                    Exit Sub
                Finally
                    If conn.State = ConnectionState.Open Then
                        conn.Close()
                    End If
                End Try

                ' OK resets to page 0 and returns to the selection panel. After Cancel the
                ' worksheet stays in front showing sets 10 to 12, and the next save rewrites
                ' them again as sets 10 to 12.
                response = MsgBox("Your " & thisexercise & " sets have been updated and saved. ", MsgBoxStyle.OkCancel, "Workout Wizard")
                If response = MsgBoxResult.Cancel Then
                    savemoresetscounter = 3 'SAVE MORE SET
                End If
 
                If response = MsgBoxResult.Ok Then
                    savemoresetscounter = 0 'SAVE MORE SET
                    edit_panel1.BringToFront()
                End If

                savecounter = 0
            End If
        Else
            savemoresets()
        End If

    End Sub

End Class
