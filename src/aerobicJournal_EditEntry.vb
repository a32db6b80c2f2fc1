' Lets the user pick a saved cardio workout by date and exercise, load its values into an
' on-screen worksheet, and save the edited values back to a SQL Server CE database file. Choosing
' a date fills the entry list and the exercise combo box. The Edit button then copies the first
' matching row into six text boxes. Picture-box keypad buttons type digits, a decimal point, a tab
' and a clear into whichever box has focus. Save deletes every row for the chosen date and
' exercise and inserts one new row in a single transaction. Handlers share state through
' form-level fields such as clrcounter, the decimalcounter flags and exname, so Edit must run
' before Save.
Imports System.Data.SqlServerCe

Public Class aerobicJournal_EditEntry

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Variables
    Dim testdateholder As String
    ''' <summary>
    ''' Scratch string reused by LoadDate and LoadExercise for each value read before it is added to
    ''' a combo box.
    ''' </summary>
    Dim dateCoverter1 As String
    ''' <summary>
    ''' Holds the selected combo date parsed back into a Date so showDate can display it in long
    ''' form.
    ''' </summary>
    Dim longDate As Date
    Dim longDate2 As Date
    ''' <summary>
    ''' Numeric mirrors of TextBox1 through TextBox6, refreshed by each keypad press, zeroed by
    ''' clear, and re-read from the boxes when saving.
    ''' </summary>
    Dim textbox1Value As Single
    Dim textbox2Value As Single
    Dim textbox3Value As Single
    Dim textbox4bValue As Single 'Distance Value
    Dim textbox5Value As Single
    Dim textbox6Value As Single
    Dim textbox7bValue As Integer
    Dim textbox8Value As Integer
    Dim textbox9Value As Integer
    ''' <summary>
    ''' Set to 1 when clear empties a single box. A second clear pressed straight after, with no
    ''' digit press or focus change in between, empties every box.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' Reset to 0 just before it is tested in the save handler, so the guarded block runs on every
    ''' save click.
    ''' </summary>
    Dim savecounter As Integer = 0
    Dim user_name As String
    Dim workout_date As DateTime
    Dim thisexercise As String
    Dim exname As String
    Dim newExercise As String
    ''' <summary>
    ''' Reset to 0 when dates are reloaded, when returning to edit_panel1, and after a successful
    ''' save; nothing in this form reads it.
    ''' </summary>
    Dim savemoresetscounter As Integer = 0
    ''' <summary>
    ''' Set by the decimal key from the box's whole-number text; nothing in this form reads them
    ''' afterwards.
    ''' </summary>
    Dim textbox1Value2 As Integer
    Dim textbox2Value2 As Integer
    Dim textbox3Value2 As Integer
    Dim textbox4bValue2 As Integer
    Dim textbox5Value2 As Integer
    Dim textbox6Value2 As Integer
    Dim textbox7bValue2 As Integer
    Dim textbox8Value2 As Integer
    Dim textbox9Value2 As Integer
    Dim textbox1Value3 As Integer
    Dim textbox2Value3 As Integer
    Dim textbox3Value3 As Integer
    Dim textbox4bValue3 As Integer
    Dim textbox5Value3 As Integer
    Dim textbox6Value3 As Integer
    Dim textbox7bValue3 As Integer
    Dim textbox8Value3 As Integer
    Dim textbox9Value3 As Integer
    Dim textbox1Value4 As Integer
    Dim textbox2Value4 As Integer
    Dim textbox3Value4 As Integer
    Dim textbox4bValue4 As Integer
    Dim textbox5Value4 As Integer
    Dim textbox6Value4 As Integer
    Dim textbox7bValue4 As Integer
    Dim textbox8Value4 As Integer
    Dim textbox9Value4 As Integer
    ''' <summary>
    ''' The converted values bound to the insert command's parameters. Level, speed, duration and
    ''' distance stay Single, while heart rate and calories become Integer.
    ''' </summary>
    Dim varLevel As Single
    Dim varSpeed As Single
    Dim varDuration As Single
    Dim varDistance As Single
    Dim varHeartRate As Integer
    Dim varCalsBurned As Integer
    ''' <summary>
    ''' One flag per box. 1 means the box already holds a decimal point, so the decimal key adds no
    ''' second one. Edit and clear set or reset these.
    ''' </summary>
    Dim decimalcounter1 As Integer = 0
    Dim decimalcounter2 As Integer = 0
    Dim decimalcounter3 As Integer = 0
    Dim decimalcounter4 As Integer = 0
    Dim decimalcounter5 As Integer = 0
    Dim decimalcounter6 As Integer = 0


#Region "Menu"

    ''' <summary>
    ''' Keeps a single WorkoutWizard in the shared formTracker slot. Any existing instance is closed
    ''' and replaced, so each click shows a fresh form.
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

#End Region

    ''' <summary>
    ''' Columns are built before the date list is filled, so the first date selection has columns to
    ''' show rows in.
    ''' </summary>
    Private Sub wts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        FormatListView()
        LoadDate()
    End Sub

    ''' <summary>
    ''' Returns the folder part of the running assembly's CodeBase path.
    ''' </summary>
    Private Function ApplicationLocation() As String
        Dim ApplicationDirectory As String
        ApplicationDirectory = System.IO.Path.GetDirectoryName( _
        System.Reflection.Assembly.GetExecutingAssembly.GetName.CodeBase.ToString)
        Return ApplicationDirectory
    End Function

    ''' <summary>
    ''' Fills cmbDate with each distinct workout date, newest first. Other handlers later turn these
    ''' strings back into dates with CDate, so whatever format CStr gives must parse again under the
    ''' same culture.
    ''' </summary>
    Private Sub LoadDate()


        Const strConnect As String = "Data Source=\My Documents\pww_cardio_dbase.sdf"
        Dim cmd As SqlCeCommand
        Dim rdr As SqlCeDataReader
        Dim cnn As SqlCeConnection
        Dim decValue As Integer
        decValue = 0
        cnn = New SqlCeConnection(strConnect)
        cnn.Open()

        ' DISTINCT gives one combo entry per date, even when several exercises were logged that
        ' day.
        cmd = New SqlCeCommand("SELECT DISTINCT date FROM cardioworkout_ppc ORDER BY date DESC", cnn)
        rdr = cmd.ExecuteReader

        ' Clearing first prevents duplicate dates when the Refresh button calls this again.
        cmbDate.Items.Clear()
        While rdr.Read()
            dateCoverter1 = CStr(rdr("date"))
            cmbDate.Items.Add(dateCoverter1)
        End While
        rdr.Close()
        cnn.Close()

    End Sub

    ''' <summary>
    ''' Adds the seven report columns in the same order that showDate adds sub-items. Calling it
    ''' twice would add a second set of columns.
    ''' </summary>
    Private Sub FormatListView()
        lvwOrder.View = View.Details

        ' Create the ColumnHeader objects
        lvwOrder.Columns.Add("Exercise", 130, HorizontalAlignment.Left)
        ' A width of -2 asks the ListView to size the column to its header text; only the exercise
        ' column gets a fixed width.
        lvwOrder.Columns.Add("Level", -2, HorizontalAlignment.Left)
        lvwOrder.Columns.Add("Speed", -2, HorizontalAlignment.Left)
        lvwOrder.Columns.Add("Duration", -2, HorizontalAlignment.Left)
        lvwOrder.Columns.Add("Distance", -2, HorizontalAlignment.Left)
        lvwOrder.Columns.Add("Heart Rate", -2, HorizontalAlignment.Left)
        lvwOrder.Columns.Add("Cals Burned", -2, HorizontalAlignment.Left)
    End Sub

    ''' <summary>
    ''' Lists every entry logged on the selected date, ordered by exercise name, as one ListView row
    ''' each, and shows that date in long form in TextBox1a.
    ''' </summary>
    Private Sub showDate()

        Dim cals_burned As Integer
        Dim level, speed As Single
        Dim hr As Integer
        Dim exercise As String


        Const strConnect As String = "Data Source=\My Documents\pww_cardio_dbase.sdf"
        Dim cmd2 As SqlCeCommand
        Dim rdr2 As SqlCeDataReader
        Dim cnn2 As SqlCeConnection

        cnn2 = New SqlCeConnection(strConnect)
        cnn2.Open()

        Dim distance, duration As Single
        Dim detail As ListViewItem
        Dim strSQL As String
        strSQL = "SELECT exercise,level,speed,duration,distance,max_hr,cals_burned FROM cardioworkout_ppc WHERE "
        strSQL = strSQL & "(date = @date)  ORDER BY exercise "

        cmd2 = New SqlCeCommand(strSQL, cnn2)
        ' CDate converts the combo text back to a DateTime. Text that does not parse throws here
        ' before any query runs.
        cmd2.Parameters.Add("@date", SqlDbType.DateTime).Value = CDate(cmbDate.Text)
        rdr2 = cmd2.ExecuteReader

        ' The same text is parsed again for the long-form heading. For example, an entry read as
        ' 3/5/2007 under a US culture shows as Monday, March 05, 2007.
        longDate = CType(cmbDate.Text, System.DateTime)
        TextBox1a.Text = longDate.ToLongDateString()

        ' Old rows are cleared so switching dates replaces the list rather than appending to it.
        lvwOrder.Items.Clear()
        While rdr2.Read()
            exercise = CStr(rdr2("exercise"))
            detail = New ListViewItem(exercise)
            ' Level, speed, duration and distance are read as Single and heart rate and calories
            ' as Integer, the same types the save handler writes. A NULL in any column would fail
            ' the conversion.
            level = CSng(rdr2("level"))
            detail.SubItems.Add(CStr(level))
            speed = CSng(rdr2("speed"))
            detail.SubItems.Add(CStr(speed))
            duration = CSng(rdr2("duration"))
            detail.SubItems.Add(CStr(duration))
            distance = CSng(rdr2("distance"))
            detail.SubItems.Add(CStr(distance))
            hr = CInt(rdr2("max_hr"))
            detail.SubItems.Add(CStr(hr))
            cals_burned = CInt(rdr2("cals_burned"))
            detail.SubItems.Add(CStr(cals_burned))
            lvwOrder.Items.Add(detail)

        End While

        rdr2.Close()

        cnn2.Close()

    End Sub

    ''' <summary>
    ''' Keeps the entry list and exercise combo in step with the chosen date.
    ''' </summary>
    Private Sub cmbDate_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDate.SelectedIndexChanged
        ' With no date selected, the dependent list, exercise combo and heading are blanked
        ' instead of querying with empty text, which CDate would reject.
        If cmbDate.SelectedIndex = -1 Then
            lvwOrder.Items.Clear()
            cmbExercise.Items.Clear()
            TextBox1a.Text = " "


        Else
            ' showDate runs before LoadExercise, and both read cmbDate.Text, so both see the same
            ' date.
            showDate()
            LoadExercise()
        End If

    End Sub

    ''' <summary>
    ''' Reloads the date list, picking up dates added or removed since the form opened.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        LoadDate()
        savemoresetscounter = 0 'added 4/13/07 for editing
    End Sub

    ''' <summary>
    ''' Edit button. It confirms the choice, reads the stored values for the selected date and
    ''' exercise, and moves them into the worksheet boxes on edit_panel2.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim exercise As String
        Dim level, duration, distance, speed As Single
        Dim hr, cals As Integer
        Dim daycounter As Integer


        ' Both combos must have text. The date is checked first, so when both are empty only the
        ' date prompt appears.
        If (cmbDate.Text = "" Or cmbExercise.Text = "") Then

            If (cmbDate.Text = "") Then
                MsgBox("Please select the date that you wish to edit.", vbOKOnly, "Workout Wizard")
            Else
                If (cmbExercise.Text = "") Then
                    MsgBox("Please select the exercise that you wish to edit.", vbOKOnly, "Workout Wizard")
                End If
            End If
        Else

            ' Counts rows read so that only the first matching row fills the worksheet. Any
            ' further rows with the same date and exercise are read and skipped.
            daycounter = 1

            ' Cancel leaves every box and flag as it was.
            If MsgBox("Edit " & cmbExercise.Text & " entry made on " & _
            cmbDate.Text & "?  Please SAVE the worksheet after the changes are made.", MsgBoxStyle.OkCancel, "Workout Wizard") = MsgBoxResult.Ok Then

                'clear the excercise textboxes
                TextBox1.Text = ""
                TextBox2.Text = ""
                TextBox3.Text = ""
                TextBox4b.Text = ""
                TextBox5.Text = ""
                TextBox6.Text = ""


                Dim cmd As SqlCeCommand
                Dim rdr As SqlCeDataReader
                Dim cnn As SqlCeConnection


                cnn = New SqlCeConnection("Data Source=\My Documents\pww_cardio_dbase.sdf")
                cnn.Open()
                Dim strSQL As String
                strSQL = "SELECT exercise,level,speed,duration,distance,max_hr,cals_burned FROM cardioworkout_ppc WHERE "
                strSQL = strSQL & "(date = @date) AND "
                strSQL = strSQL & "(exercise = @exercise)"

                cmd = New SqlCeCommand(strSQL, cnn)
                ' The date and exercise are passed as parameters, so combo text is never spliced
                ' into the SQL string.
                cmd.Parameters.Add("@date", SqlDbType.DateTime).Value = CDate(cmbDate.Text)
                cmd.Parameters.Add("@exercise", SqlDbType.NVarChar).Value = cmbExercise.Text
                rdr = cmd.ExecuteReader

                While rdr.Read()
                    ' If no row matches, the locals keep their default of 0, and the zero checks
                    ' below leave every box blank.
                    If daycounter = 1 Then

                        level = CSng(rdr("level"))
                        speed = CSng(rdr("speed"))
                        duration = CSng(rdr("duration"))
                        distance = CSng(rdr("distance"))
                        hr = CInt(rdr("max_hr"))
                        cals = CInt(rdr("cals_burned"))

                    End If
                    daycounter = daycounter + 1
                End While


                rdr.Close()
                cnn.Close()

                ' Excercise worksheet
                edit_panel2.BringToFront() 'added 4/13/07 to refresh worksheet
                ' exname keeps the exercise name from the moment Edit ran. The save handler writes
                ' that name in the new row, while its delete matches the exercise combo's text at
                ' save time.
                excLabel.Text = cmbExercise.Text
                exname = excLabel.Text
                ' Focus goes to the first box so the keypad starts typing into Level.
                TextBox1.Focus()
                'Level
                TextBox1.Text = level
                ' Implicit conversion turns the number into text, and comparing that text with 0
                ' parses it back. A stored 0 therefore shows as an empty box ready for keypad
                ' entry.
                If TextBox1.Text = 0 Then TextBox1.Text = ""
                ' For example, a loaded speed of 6.5 becomes "6.5", which sets decimalcounter1 to
                ' 1 so the decimal key will not add a second point.
                If TextBox1.Text.IndexOf(".") >= 0 Then decimalcounter1 = 1 Else decimalcounter1 = 0
                'Speed
                TextBox2.Text = speed
                If TextBox2.Text = 0 Then TextBox2.Text = ""
                If TextBox2.Text.IndexOf(".") >= 0 Then decimalcounter2 = 1 Else decimalcounter2 = 0
                'Minutes
                TextBox3.Text = duration
                If TextBox3.Text = 0 Then TextBox3.Text = ""
                If TextBox3.Text.IndexOf(".") >= 0 Then decimalcounter3 = 1 Else decimalcounter3 = 0
                'Miles
                TextBox4b.Text = distance
                If TextBox4b.Text = 0 Then TextBox4b.Text = ""
                If TextBox4b.Text.IndexOf(".") >= 0 Then decimalcounter4 = 1 Else decimalcounter4 = 0
                'Heart Rate
                TextBox5.Text = hr
                ' Heart rate and calories are integers, so no decimal flag is set for them.
                If TextBox5.Text = 0 Then TextBox5.Text = ""
                'Cals Burned
                TextBox6.Text = cals
                If TextBox6.Text = 0 Then TextBox6.Text = ""

            End If
        End If

    End Sub

    ''' <summary>
    ''' Fills cmbExercise with the distinct exercise names logged on the selected date, sorted A to
    ''' Z, for the Edit button to choose from.
    ''' </summary>
    Private Sub LoadExercise()

        Dim cmd As SqlCeCommand
        Dim rdr As SqlCeDataReader
        Dim cnn As SqlCeConnection

        cnn = New SqlCeConnection("Data Source=\My Documents\pww_cardio_dbase.sdf")
        cnn.Open()

        Dim strSQL As String
        ' The missing space before "(date" still forms valid SQL, because the parenthesis
        ' separates the tokens.
        strSQL = "SELECT DISTINCT exercise FROM cardioworkout_ppc WHERE"
        strSQL = strSQL & "(date = @date) ORDER BY exercise ASC"

        cmd = New SqlCeCommand(strSQL, cnn)
        cmd.Parameters.Add("@date", SqlDbType.DateTime).Value = CDate(cmbDate.Text)
        rdr = cmd.ExecuteReader

        ' Cleared on each call so changing the date replaces the previous day's exercises.
        cmbExercise.Items.Clear()
        While rdr.Read()
            dateCoverter1 = CStr(rdr("exercise"))
            cmbExercise.Items.Add(dateCoverter1)
        End While

        rdr.Close()
        cnn.Close()

    End Sub
    ''' <summary>
    ''' Keypad digit 1. It appends to whichever of the six boxes has focus and updates that box's
    ''' numeric mirror. The other digit handlers repeat this pattern with their own digit.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

        ' Any digit press ends a pending double-clear, so the next clear again empties only the
        ' focused box.
        clrcounter = 0

        'TEXTBOX 1
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "1"

            ' An overlong entry restarts at the pressed digit. For example, "1000" followed by 1
            ' gives 10001, which exceeds 10000, so the box becomes "1".
            If (CDbl(TextBox1.Text) > 10000) Then
                TextBox1.Text = "1"
            End If
            ' Text with a trailing point such as "4." still converts, giving 4, so the mirror
            ' stays valid during decimal entry.
            textbox1Value = CSng(TextBox1.Text)

        End If


        'TEXTBOX 2
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "1"

            If (CDbl(TextBox2.Text) > 10000) Then
                TextBox2.Text = "1"
            End If
            textbox2Value = CSng(TextBox2.Text)


        End If

        'TEXTBOX 3
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "1"

            If (CDbl(TextBox3.Text) > 10000) Then
                TextBox3.Text = "1"
            End If
            textbox3Value = CSng(TextBox3.Text)


        End If

        'TEXTBOX 4b
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "1"

            If (CDbl(TextBox4b.Text) > 10000) Then
                TextBox4b.Text = "1"
            End If
            textbox4bValue = CSng(TextBox4b.Text)


        End If

        'TEXTBOX 5
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "1"

            If (CDbl(TextBox5.Text) > 10000) Then
                TextBox5.Text = "1"
            End If
            textbox5Value = CSng(TextBox5.Text)


        End If

        'TEXTBOX 6
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "1"

            If (CDbl(TextBox6.Text) > 10000) Then
                TextBox6.Text = "1"
            End If
            textbox6Value = CSng(TextBox6.Text)


        End If

    End Sub

    ''' <summary>
    ''' Keypad digit 2, following the same append, limit and mirror steps as digit 1.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click

        clrcounter = 0

        'TEXTBOX 1
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "2"

            If (CDbl(TextBox1.Text) > 10000) Then
                TextBox1.Text = "2"
            End If
            textbox1Value = CSng(TextBox1.Text)

        End If


        'TEXTBOX 2
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "2"

            If (CDbl(TextBox2.Text) > 10000) Then
                TextBox2.Text = "2"
            End If
            textbox2Value = CSng(TextBox2.Text)


        End If

        'TEXTBOX 3
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "2"

            If (CDbl(TextBox3.Text) > 10000) Then
                TextBox3.Text = "2"
            End If
            textbox3Value = CSng(TextBox3.Text)


        End If

        'TEXTBOX 4b
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "2"

            If (CDbl(TextBox4b.Text) > 10000) Then
                TextBox4b.Text = "2"
            End If
            textbox4bValue = CSng(TextBox4b.Text)


        End If

        'TEXTBOX 5
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "2"

            If (CDbl(TextBox5.Text) > 10000) Then
                TextBox5.Text = "2"
            End If
            textbox5Value = CSng(TextBox5.Text)


        End If

        'TEXTBOX 6
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "2"

            If (CDbl(TextBox6.Text) > 10000) Then
                TextBox6.Text = "2"
            End If
            textbox6Value = CSng(TextBox6.Text)


        End If

    End Sub

    ''' <summary>
    ''' Keypad digit 3, same pattern as digit 1.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click

        clrcounter = 0

        'TEXTBOX 1
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "3"

            If (CDbl(TextBox1.Text) > 10000) Then
                TextBox1.Text = "3"
            End If
            textbox1Value = CSng(TextBox1.Text)

        End If


        'TEXTBOX 2
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "3"

            If (CDbl(TextBox2.Text) > 10000) Then
                TextBox2.Text = "3"
            End If
            textbox2Value = CSng(TextBox2.Text)


        End If

        'TEXTBOX 3
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "3"

            If (CDbl(TextBox3.Text) > 10000) Then
                TextBox3.Text = "3"
            End If
            textbox3Value = CSng(TextBox3.Text)


        End If

        'TEXTBOX 4b
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "3"

            If (CDbl(TextBox4b.Text) > 10000) Then
                TextBox4b.Text = "3"
            End If
            textbox4bValue = CSng(TextBox4b.Text)


        End If

        'TEXTBOX 5
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "3"

            If (CDbl(TextBox5.Text) > 10000) Then
                TextBox5.Text = "3"
            End If
            textbox5Value = CSng(TextBox5.Text)


        End If

        'TEXTBOX 6
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "3"

            If (CDbl(TextBox6.Text) > 10000) Then
                TextBox6.Text = "3"
            End If
            textbox6Value = CSng(TextBox6.Text)


        End If

    End Sub

    ''' <summary>
    ''' Keypad digit 4, same pattern as digit 1.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click

        clrcounter = 0

        'TEXTBOX 1
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "4"

            If (CDbl(TextBox1.Text) > 10000) Then
                TextBox1.Text = "4"
            End If
            textbox1Value = CSng(TextBox1.Text)

        End If


        'TEXTBOX 2
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "4"

            If (CDbl(TextBox2.Text) > 10000) Then
                TextBox2.Text = "4"
            End If
            textbox2Value = CSng(TextBox2.Text)


        End If

        'TEXTBOX 3
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "4"

            If (CDbl(TextBox3.Text) > 10000) Then
                TextBox3.Text = "4"
            End If
            textbox3Value = CSng(TextBox3.Text)


        End If

        'TEXTBOX 4b
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "4"

            If (CDbl(TextBox4b.Text) > 10000) Then
                TextBox4b.Text = "4"
            End If
            textbox4bValue = CSng(TextBox4b.Text)


        End If

        'TEXTBOX 5
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "4"

            If (CDbl(TextBox5.Text) > 10000) Then
                TextBox5.Text = "4"
            End If
            textbox5Value = CSng(TextBox5.Text)


        End If

        'TEXTBOX 6
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "4"

            If (CDbl(TextBox6.Text) > 10000) Then
                TextBox6.Text = "4"
            End If
            textbox6Value = CSng(TextBox6.Text)


        End If


    End Sub

    ''' <summary>
    ''' Keypad digit 5, same pattern as digit 1.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click

        clrcounter = 0

        'TEXTBOX 1
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "5"

            If (CDbl(TextBox1.Text) > 10000) Then
                TextBox1.Text = "5"
            End If
            textbox1Value = CSng(TextBox1.Text)

        End If


        'TEXTBOX 2
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "5"

            If (CDbl(TextBox2.Text) > 10000) Then
                TextBox2.Text = "5"
            End If
            textbox2Value = CSng(TextBox2.Text)


        End If

        'TEXTBOX 3
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "5"

            If (CDbl(TextBox3.Text) > 10000) Then
                TextBox3.Text = "5"
            End If
            textbox3Value = CSng(TextBox3.Text)


        End If

        'TEXTBOX 4b
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "5"

            If (CDbl(TextBox4b.Text) > 10000) Then
                TextBox4b.Text = "5"
            End If
            textbox4bValue = CSng(TextBox4b.Text)


        End If

        'TEXTBOX 5
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "5"

            If (CDbl(TextBox5.Text) > 10000) Then
                TextBox5.Text = "5"
            End If
            textbox5Value = CSng(TextBox5.Text)


        End If

        'TEXTBOX 6
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "5"

            If (CDbl(TextBox6.Text) > 10000) Then
                TextBox6.Text = "5"
            End If
            textbox6Value = CSng(TextBox6.Text)


        End If


    End Sub

    ''' <summary>
    ''' Keypad digit 6, same pattern as digit 1.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click

        clrcounter = 0

        'TEXTBOX 1
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "6"

            If (CDbl(TextBox1.Text) > 10000) Then
                TextBox1.Text = "6"
            End If
            textbox1Value = CSng(TextBox1.Text)

        End If


        'TEXTBOX 2
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "6"

            If (CDbl(TextBox2.Text) > 10000) Then
                TextBox2.Text = "6"
            End If
            textbox2Value = CSng(TextBox2.Text)


        End If

        'TEXTBOX 3
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "6"

            If (CDbl(TextBox3.Text) > 10000) Then
                TextBox3.Text = "6"
            End If
            textbox3Value = CSng(TextBox3.Text)


        End If

        'TEXTBOX 4b
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "6"

            If (CDbl(TextBox4b.Text) > 10000) Then
                TextBox4b.Text = "6"
            End If
            textbox4bValue = CSng(TextBox4b.Text)


        End If

        'TEXTBOX 5
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "6"

            If (CDbl(TextBox5.Text) > 10000) Then
                TextBox5.Text = "6"
            End If
            textbox5Value = CSng(TextBox5.Text)


        End If

        'TEXTBOX 6
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "6"

            If (CDbl(TextBox6.Text) > 10000) Then
                TextBox6.Text = "6"
            End If
            textbox6Value = CSng(TextBox6.Text)


        End If

    End Sub

    ''' <summary>
    ''' Keypad digit 7, same pattern as digit 1.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click

        clrcounter = 0

        'TEXTBOX 1
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "7"

            If (CDbl(TextBox1.Text) > 10000) Then
                TextBox1.Text = "7"
            End If
            textbox1Value = CSng(TextBox1.Text)

        End If


        'TEXTBOX 2
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "7"

            If (CDbl(TextBox2.Text) > 10000) Then
                TextBox2.Text = "7"
            End If
            textbox2Value = CSng(TextBox2.Text)


        End If

        'TEXTBOX 3
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "7"

            If (CDbl(TextBox3.Text) > 10000) Then
                TextBox3.Text = "7"
            End If
            textbox3Value = CSng(TextBox3.Text)


        End If

        'TEXTBOX 4b
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "7"

            If (CDbl(TextBox4b.Text) > 10000) Then
                TextBox4b.Text = "7"
            End If
            textbox4bValue = CSng(TextBox4b.Text)


        End If

        'TEXTBOX 5
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "7"

            If (CDbl(TextBox5.Text) > 10000) Then
                TextBox5.Text = "7"
            End If
            textbox5Value = CSng(TextBox5.Text)


        End If

        'TEXTBOX 6
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "7"

            If (CDbl(TextBox6.Text) > 10000) Then
                TextBox6.Text = "7"
            End If
            textbox6Value = CSng(TextBox6.Text)


        End If

    End Sub

    ''' <summary>
    ''' Keypad digit 8, same pattern as digit 1.
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click

        clrcounter = 0

        'TEXTBOX 1
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "8"

            If (CDbl(TextBox1.Text) > 10000) Then
                TextBox1.Text = "8"
            End If
            textbox1Value = CSng(TextBox1.Text)

        End If


        'TEXTBOX 2
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "8"

            If (CDbl(TextBox2.Text) > 10000) Then
                TextBox2.Text = "8"
            End If
            textbox2Value = CSng(TextBox2.Text)


        End If

        'TEXTBOX 3
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "8"

            If (CDbl(TextBox3.Text) > 10000) Then
                TextBox3.Text = "8"
            End If
            textbox3Value = CSng(TextBox3.Text)


        End If

        'TEXTBOX 4b
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "8"

            If (CDbl(TextBox4b.Text) > 10000) Then
                TextBox4b.Text = "8"
            End If
            textbox4bValue = CSng(TextBox4b.Text)


        End If

        'TEXTBOX 5
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "8"

            If (CDbl(TextBox5.Text) > 10000) Then
                TextBox5.Text = "8"
            End If
            textbox5Value = CSng(TextBox5.Text)


        End If

        'TEXTBOX 6
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "8"

            If (CDbl(TextBox6.Text) > 10000) Then
                TextBox6.Text = "8"
            End If
            textbox6Value = CSng(TextBox6.Text)


        End If

    End Sub

    ''' <summary>
    ''' Keypad digit 9, same pattern as digit 1.
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click

        clrcounter = 0

        'TEXTBOX 1
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "9"

            If (CDbl(TextBox1.Text) > 10000) Then
                TextBox1.Text = "9"
            End If
            textbox1Value = CSng(TextBox1.Text)

        End If


        'TEXTBOX 2
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "9"

            If (CDbl(TextBox2.Text) > 10000) Then
                TextBox2.Text = "9"
            End If
            textbox2Value = CSng(TextBox2.Text)


        End If

        'TEXTBOX 3
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "9"

            If (CDbl(TextBox3.Text) > 10000) Then
                TextBox3.Text = "9"
            End If
            textbox3Value = CSng(TextBox3.Text)


        End If

        'TEXTBOX 4b
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "9"

            If (CDbl(TextBox4b.Text) > 10000) Then
                TextBox4b.Text = "9"
            End If
            textbox4bValue = CSng(TextBox4b.Text)


        End If

        'TEXTBOX 5
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "9"

            If (CDbl(TextBox5.Text) > 10000) Then
                TextBox5.Text = "9"
            End If
            textbox5Value = CSng(TextBox5.Text)


        End If

        'TEXTBOX 6
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "9"

            If (CDbl(TextBox6.Text) > 10000) Then
                TextBox6.Text = "9"
            End If
            textbox6Value = CSng(TextBox6.Text)


        End If

    End Sub

    ''' <summary>
    ''' Keypad digit 0. "1000" followed by 0 gives exactly 10000, which is kept because the test is
    ''' strictly greater. Pressing 0 again gives 100000, which resets the box to "0".
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click

        clrcounter = 0

        'TEXTBOX 1
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "0"

            If (CDbl(TextBox1.Text) > 10000) Then
                TextBox1.Text = "0"
            End If
            textbox1Value = CSng(TextBox1.Text)

        End If


        'TEXTBOX 2
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "0"

            If (CDbl(TextBox2.Text) > 10000) Then
                TextBox2.Text = "0"
            End If
            textbox2Value = CSng(TextBox2.Text)


        End If

        'TEXTBOX 3
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "0"

            If (CDbl(TextBox3.Text) > 10000) Then
                TextBox3.Text = "0"
            End If
            textbox3Value = CSng(TextBox3.Text)


        End If

        'TEXTBOX 4b
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "0"

            If (CDbl(TextBox4b.Text) > 10000) Then
                TextBox4b.Text = "0"
            End If
            textbox4bValue = CSng(TextBox4b.Text)


        End If

        'TEXTBOX 5
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "0"

            If (CDbl(TextBox5.Text) > 10000) Then
                TextBox5.Text = "0"
            End If
            textbox5Value = CSng(TextBox5.Text)


        End If

        'TEXTBOX 6
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "0"

            If (CDbl(TextBox6.Text) > 10000) Then
                TextBox6.Text = "0"
            End If
            textbox6Value = CSng(TextBox6.Text)


        End If

    End Sub


    ''' <summary>
    ''' Tab key. It moves focus forward one box, in the order Level, Speed, Duration, Distance,
    ''' Heart Rate, Calories, then back to Level.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click

        ' Without this flag, moving focus from TextBox1 to TextBox2 would make the next line true
        ' as well, and focus would cascade through every box back to TextBox1.
        Dim tabcounter As Integer = 0

        'adding tab to calc screen.  Modified 8/31/05 to prevent lost focus
        If TextBox1.Focused And tabcounter = 0 Then TextBox2.Focus() : tabcounter = 1
        If TextBox2.Focused And tabcounter = 0 Then TextBox3.Focus() : tabcounter = 1
        If TextBox3.Focused And tabcounter = 0 Then TextBox4b.Focus() : tabcounter = 1
        If TextBox4b.Focused And tabcounter = 0 Then TextBox5.Focus() : tabcounter = 1
        If TextBox5.Focused And tabcounter = 0 Then TextBox6.Focus() : tabcounter = 1
        ' Wraps from the last box to the first.
        If TextBox6.Focused And tabcounter = 0 Then TextBox1.Focus() : tabcounter = 1

    End Sub

    ''' <summary>
    ''' Clear key. The first press empties the focused box, and a second press in a row empties all
    ''' six.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click

        ' clrcounter is 1 only if the previous action was a single-box clear, since digit, decimal
        ' and focus events all reset it to 0.
        If (clrcounter = 1) Then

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
            clrcounter = 0
            ' Focus moves to TextBox1 after the full clear. If it takes focus, the TextBox1 block
            ' below also runs and sets clrcounter back to 1, so a further clear press empties
            ' every box again.
            TextBox1.Focus()
            decimalcounter1 = 0
            decimalcounter2 = 0
            decimalcounter3 = 0
            decimalcounter4 = 0
            decimalcounter5 = 0
            decimalcounter6 = 0
        End If

        'TEXTBOX 1
        If TextBox1.Focused Then
            ' A single-box clear resets that box's decimal flag too, so a point can be typed
            ' again.
            TextBox1.Text = ""
            textbox1Value = 0
            clrcounter = 1
            decimalcounter1 = 0
        End If

        'TEXTBOX 2
        If TextBox2.Focused Then
            TextBox2.Text = ""
            textbox2Value = 0
            clrcounter = 1
            decimalcounter2 = 0
        End If

        'TEXTBOX 3
        If TextBox3.Focused Then
            TextBox3.Text = ""
            textbox3Value = 0
            clrcounter = 1
            decimalcounter3 = 0
        End If

        'TEXTBOX 4b
        If TextBox4b.Focused Then
            TextBox4b.Text = ""
            textbox4bValue = 0
            clrcounter = 1
            decimalcounter4 = 0
        End If

        'TEXTBOX 5
        If TextBox5.Focused Then
            TextBox5.Text = ""
            textbox5Value = 0
            clrcounter = 1
            decimalcounter5 = 0
        End If

        'TEXTBOX 6
        If TextBox6.Focused Then
            TextBox6.Text = ""
            textbox6Value = 0
            clrcounter = 1
            decimalcounter6 = 0
        End If
    End Sub

    ''' <summary>
    ''' Decimal key. It adds one point to the focused box among the first four, which hold Single
    ''' values.
    ''' </summary>
    Private Sub PictureBox14_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox14.Click

        ' Resets the double-clear state the same way a digit press does.
        clrcounter = 0

        'textbox 1
        If decimalcounter1 = 0 AndAlso TextBox1.Focused Then
            ' An empty box gets a leading zero first, so pressing the point on a blank box gives
            ' "0.".
            If TextBox1.Text = "" Then TextBox1.Text = "0"
            TextBox1.Text = TextBox1.Text & "."
            ' CInt of text such as "12." gives 12, the whole part typed so far.
            textbox1Value2 = CInt(TextBox1.Text)
            ' With the flag set, further presses do nothing for this box until Edit or clear
            ' resets it.
            decimalcounter1 = 1

        End If

        'textbox 2
        If decimalcounter2 = 0 AndAlso TextBox2.Focused Then
            ' Same steps for Speed.
            If TextBox2.Text = "" Then TextBox2.Text = "0"
            TextBox2.Text = TextBox2.Text & "."
            textbox2Value2 = CInt(TextBox2.Text)
            decimalcounter2 = 1

        End If

        'textbox 3
        If decimalcounter3 = 0 AndAlso TextBox3.Focused Then
            ' Same steps for Duration.
            If TextBox3.Text = "" Then TextBox3.Text = "0"
            TextBox3.Text = TextBox3.Text & "."
            textbox3Value2 = CInt(TextBox3.Text)
            decimalcounter3 = 1

        End If

        'textbox 4b
        If decimalcounter4 = 0 AndAlso TextBox4b.Focused Then
            ' Same steps for Distance.
            If TextBox4b.Text = "" Then TextBox4b.Text = "0"
            TextBox4b.Text = TextBox4b.Text & "."
            textbox4bValue2 = CInt(TextBox4b.Text)
            decimalcounter4 = 1

        End If

        'textbox 5
        If decimalcounter5 = 0 AndAlso TextBox5.Focused Then

        End If

        'textbox 6
        If decimalcounter6 = 0 AndAlso TextBox6.Focused Then

        End If

    End Sub

#Region "Workout Worksheet/Edit Info"

    ''' <summary>
    ''' Returns to the selection panel and resets savemoresetscounter, leaving the worksheet values
    ''' in place.
    ''' </summary>
    Private Sub PictureBox15_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox15.Click

        savemoresetscounter = 0
        edit_panel1.BringToFront()
    End Sub

    ''' <summary>
    ''' Each box's focus event resets clrcounter, so a clear pressed after moving to another box
    ''' empties only that box.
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

    ''' <summary>
    ''' Save. It replaces the stored entry for the selected date and exercise with the worksheet
    ''' values by deleting the matching rows and then inserting one new row.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click

        Dim cmd As SqlCeCommand
        Dim rdr As SqlCeDataReader
        Dim cnn As SqlCeConnection

        ' The delete command is first built on this connection, but it is moved to cnSQLMobile
        ' before it runs, so this connection is never opened.
        cnn = New SqlCeConnection("Data Source=\My Documents\pww_cardio_dbase.sdf")
        Dim strSQL As String
        strSQL = "DELETE FROM cardioworkout_ppc WHERE "
        strSQL = strSQL & "(date = @date) AND "
        strSQL = strSQL & "(exercise = @exercise)"

        cmd = New SqlCeCommand(strSQL, cnn)
        ' The delete matches on the combo texts as they stand at save time. A date that cannot be
        ' parsed throws here, outside the Try block.
        cmd.Parameters.Add("@date", SqlDbType.DateTime).Value = CDate(cmbDate.Text)
        cmd.Parameters.Add("@exercise", SqlDbType.NVarChar).Value = cmbExercise.Text

        ' Hits save twice.  Using a counter to fix bug.
        savecounter = 0

        ' Because savecounter was just set to 0, this block runs on every click.
        If savecounter = 0 Then
            savecounter = 1

            'reassigning blank entered values to zero

            If TextBox1.Text = "" Then TextBox1.Text = 0
            ' Blank boxes are written as "0" so the CSng calls below cannot fail on empty text.
            ' The zeros are visible in the boxes after saving.
            If TextBox2.Text = "" Then TextBox2.Text = 0
            If TextBox3.Text = "" Then TextBox3.Text = 0
            If TextBox4b.Text = "" Then TextBox4b.Text = 0
            If TextBox5.Text = "" Then TextBox5.Text = 0
            If TextBox6.Text = "" Then TextBox6.Text = 0


            ' The mirrors are re-read from the box text so that values loaded by Edit, which never
            ' went through the keypad, are saved too.
            textbox1Value = CSng(TextBox1.Text)
            textbox2Value = CSng(TextBox2.Text)
            textbox3Value = CSng(TextBox3.Text)
            textbox4bValue = CSng(TextBox4b.Text)
            textbox5Value = CSng(TextBox5.Text)
            textbox6Value = CSng(TextBox6.Text)
            varLevel = CSng(textbox1Value)
            varSpeed = CSng(textbox2Value)
            varDuration = CSng(textbox3Value)
            varDistance = CSng(textbox4bValue)
            ' CInt rounds to the nearest integer, with halves going to the even neighbour. For
            ' example, 72.5 saves as 72 and 73.5 as 74.
            varHeartRate = CInt(textbox5Value)
            varCalsBurned = CInt(textbox6Value)

            'get the date
            workout_date = CDate(cmbDate.Text)


            ' Each row written here gets this fixed user name.
            user_name = "xxx"
            ' exname was captured by the Edit button, so an entry that was never loaded with Edit
            ' saves an empty exercise name.
            thisexercise = exname

            ' add data to database
            Dim cmdInsert As SqlCeCommand
            Dim cnSQLMobile As SqlCeConnection = Nothing
            Dim trans As SqlCeTransaction = Nothing

            Try

                ' The delete and the insert run on this connection, in one transaction.
                cnSQLMobile = New SqlCeConnection( _
                          "Data Source =\My Documents\pww_cardio_dbase.sdf")

                cmdInsert = cnSQLMobile.CreateCommand()
                ' The ? placeholders are positional, so parameters must be added in the same order
                ' as the column list. The names given to the parameters are used only to set their
                ' values below.
                cmdInsert.CommandText = "Insert Into cardioworkout_ppc(user_name,date,exercise,level,speed,duration,distance,max_hr,cals_burned) Values (?,?,?,?,?,?,?,?,?)"
                cmdInsert.Parameters.Add(New  _
                    SqlCeParameter("user_name", SqlDbType.NChar, 30))
                cmdInsert.Parameters.Add(New  _
                    SqlCeParameter("date", SqlDbType.DateTime))
                cmdInsert.Parameters.Add(New  _
                     SqlCeParameter("exercise", SqlDbType.NChar, 35))
                ' Level, speed, duration and distance are sent as Money, and heart rate and
                ' calories as Int.
                cmdInsert.Parameters.Add(New  _
                     SqlCeParameter("level", SqlDbType.Money))
                cmdInsert.Parameters.Add(New  _
                     SqlCeParameter("speed", SqlDbType.Money))
                cmdInsert.Parameters.Add(New  _
                     SqlCeParameter("duration", SqlDbType.Money))
                cmdInsert.Parameters.Add(New  _
                     SqlCeParameter("distance", SqlDbType.Money))
                cmdInsert.Parameters.Add(New  _
                     SqlCeParameter("max_hr", SqlDbType.Int))
                cmdInsert.Parameters.Add(New  _
                     SqlCeParameter("cals_burned", SqlDbType.Int))

                cmdInsert.Parameters("user_name").Value = user_name
                cmdInsert.Parameters("date").Value = workout_date
                cmdInsert.Parameters("exercise").Value = thisexercise
                cmdInsert.Parameters("level").Value = varLevel
                cmdInsert.Parameters("speed").Value = varSpeed
                cmdInsert.Parameters("duration").Value = varDuration
                cmdInsert.Parameters("distance").Value = varDistance
                cmdInsert.Parameters("max_hr").Value = varHeartRate
                cmdInsert.Parameters("cals_burned").Value = varCalsBurned
                ' The connection opens only after both commands are fully built.
                cnSQLMobile.Open()
                trans = cnSQLMobile.BeginTransaction()
                ' Moving the delete onto this connection and transaction makes the delete and the
                ' insert commit or roll back together. A failed insert therefore leaves the old
                ' row in place.
                cmd.Connection = cnSQLMobile
                cmd.Transaction = trans
                ' ExecuteReader runs the DELETE, and closing the reader at once frees the
                ' connection for the insert.
                rdr = cmd.ExecuteReader
                rdr.Close()
                cmdInsert.Transaction = trans
                cmdInsert.ExecuteNonQuery()
                ' Nothing is stored until this commit succeeds.
                trans.Commit()

            Catch ex As SqlCeException
                ' The rollback undoes the delete if it already ran. The early exit skips the
                ' success message and the panel switch.
                If Not trans Is Nothing Then trans.Rollback()
                MsgBox("Your " & thisexercise & " session could not be saved. " & ex.Message, vbOKOnly, "Workout Wizard")
                Exit Sub

            Finally
                ' Insure that the connection WILL get closed.

                If (cnSQLMobile.State = ConnectionState.Open) Then

                    ' The Finally block closes the connection on both the success path and the
                    ' failure path, including after the early exit in the Catch block.
                    cnSQLMobile.Close()

                End If

            End Try

            ' After the user confirms, the view returns to the selection panel. The date list,
            ' entry list and exercise list are not reloaded here.
            If MsgBox("Your " & thisexercise & " session has been updated and saved.", vbOKOnly, "Workout Wizard") = MsgBoxResult.Ok Then
                savemoresetscounter = 0
                edit_panel1.BringToFront()

            End If
            savecounter = 0

        End If

    End Sub

#End Region

End Class
