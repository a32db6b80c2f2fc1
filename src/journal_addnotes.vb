' Lets the user pick one of the most recent workout dates, view the sets logged for it, and write
' or edit a free-text note for that date, all stored in a local SQL Server Compact database file.
' On load the list columns are set up and the date combo is filled. Choosing a date fills the list
' from workout_ppc. The notes button brings the notes panel forward and loads any stored note for
' the chosen date. Saving updates that date's note or inserts one if none exists, then returns to
' the date panel. Each database routine opens its own connection and closes it when it is done.
Imports System.Data.SqlServerCe

Public Class journal_addnotes

    Dim dateCoverter1 As String
    Dim longDate As Date
    ''' <summary>
    ''' Re-entry guard for savenotes. It is 1 while a save is running and back at 0 when the save
    ''' ends or fails, so a second call during a save returns at once.
    ''' </summary>
    Dim savecounter As Integer = 0

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' The frmWorkoutWizard slot on formTracker holds a single wizard instance: any existing
        ' one is closed before a fresh one replaces it.
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub

    Private Sub Worsheetbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Worsheetbtn.Click
        ' Notes are keyed by date, so an empty combo text leaves nothing to attach a note to.
        If cmbDate.Text = "" Then
            MsgBox("Sorry, notes can only be added to specific dates. Please go back and select a date or save a worksheet.", MsgBoxStyle.OkOnly, "Workout Wizard")
        Else
            notes_panel.BringToFront()
            TextBox2.Focus()
            ' Cleared before the query so that a date with no stored note shows an empty box.
            TextBox2.Text = ""
            'Open connection
            Dim cn As New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
            cn.Open()

            'form and execute the SQL command

            Dim readthis1 As SqlCeDataReader
            Dim selectCMD As String = "SELECT words FROM notes WHERE "
            selectCMD &= "(date = @date"
            selectCMD &= ") "
            Dim getText As New SqlCeCommand(selectCMD, cn)
            getText.Parameters.Add(New SqlCeParameter("@date", cmbDate.Text))
            readthis1 = getText.ExecuteReader

            ' If several rows match the date, each one overwrites the box, so the last row read is
            ' the one shown.
            Do While readthis1.Read
                'assign values to variables
                Dim words As String = readthis1("words")

                'add values to textbox on the form
                TextBox2.Text = words
            Loop
            readthis1.Close()
            'close connection
            cn.Close()
        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        date_panel.BringToFront()
    End Sub

    Private Sub journal_addnotes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Columns are added rather than replaced, so this setup runs from Load and nowhere else.
        FormatListView()
        LoadDate()

    End Sub

    Private Function ApplicationLocation() As String
        ' Takes the directory part of the executing assembly's CodeBase path.
        ApplicationLocation = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().GetName().CodeBase.ToString())
        Return ApplicationLocation
    End Function

    Private Sub LoadDate()
        Dim cmdSelect As SqlCeCommand
        Dim cn As SqlCeConnection
        Dim showdatecounter As Integer = 0
        'Open connection
        cn = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        cn.Open()
        'form and execute the SQL command
        cmdSelect = New SqlCeCommand("SELECT DISTINCT date FROM workout_ppc ORDER BY date DESC", cn)
        Dim readthis1 As SqlCeDataReader = cmdSelect.ExecuteReader

        'refresh listview
        cmbDate.Items.Clear()
        Do While readthis1.Read
            ' Only the first five rows, the five most recent dates, are added. Later rows are
            ' still read but skipped.
            If showdatecounter < 5 Then
                ' The field dateCoverter1 is reused for each row, so after the loop it holds the
                ' last date added, the oldest of those shown.
                dateCoverter1 = readthis1("date")
                cmbDate.Items.Add(dateCoverter1)
                showdatecounter = showdatecounter + 1
            End If
        Loop
        readthis1.Close()
        'close connection
        cn.Close()
    End Sub

    Private Sub FormatListView()
        lvwOrder.View = View.Details
        lvwOrder.Columns.Add("Exercise", 130, HorizontalAlignment.Center)
        lvwOrder.Columns.Add("Set#", -2, HorizontalAlignment.Center)
        lvwOrder.Columns.Add("Weight", -2, HorizontalAlignment.Center)
        lvwOrder.Columns.Add("Reps", -2, HorizontalAlignment.Center)


    End Sub

    Private Sub showDate()
        'fill the listView with values based on the values selected in cmbDate

        'Open connection
        Dim cn As New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        cn.Open()

        'form and execute the SQL command

        Dim readthis1 As SqlCeDataReader
        Dim selectCMD As String = "SELECT exercise,weight,set_number,reps FROM workout_ppc WHERE "
        selectCMD &= "(date = @date"
        ' Rows with set number 0 are left out. Ordering by exercise and then set number keeps each
        ' exercise's sets together and in sequence.
        selectCMD &= ") AND set_number!=0 ORDER BY exercise, set_number"
        Dim getWorkout As New SqlCeCommand(selectCMD, cn)
        getWorkout.Parameters.Add(New SqlCeParameter("@date", cmbDate.Text))
        readthis1 = getWorkout.ExecuteReader

        Dim lvItem As ListViewItem
        Dim weightint As Integer
        Dim repsint As Integer
        Dim setint As Integer

        ' The combo text is converted to a Date so the heading can show it in the long date
        ' format.
        longDate = CType(cmbDate.Text, Date)
        TextBox1.Text = longDate.ToLongDateString

        'refresh listview
        lvwOrder.Items.Clear()

        'populate listView
        Do While readthis1.Read
            'assign values to variables
            Dim exercise As String = readthis1("exercise")
            lvItem = New ListViewItem(exercise)
            setint = readthis1("set_number")
            ' Subitems follow the column order from FormatListView (set, weight, reps), not the
            ' order of the SELECT.
            lvItem.SubItems.Add(setint)
            weightint = readthis1("weight")
            lvItem.SubItems.Add(weightint)
            repsint = readthis1("reps")
            lvItem.SubItems.Add(repsint)

            'add values to listview
            Me.lvwOrder.Items.Add(lvItem)

        Loop
        readthis1.Close()
        'close connection
        cn.Close()

    End Sub

    Private Sub cmbDate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDate.SelectedIndexChanged
        ' An index of -1 means no date is chosen, so the list and heading are cleared instead of
        ' querying.
        If cmbDate.SelectedIndex = -1 Then
            lvwOrder.Items.Clear()
            TextBox1.Text = " "
        Else
            showDate()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Rebuilds the combo from the database, picking up dates saved since the form loaded.
        LoadDate()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Sets a single space rather than an empty string.
        TextBox2.Text = " "
        TextBox2.Focus()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        savenotes()
    End Sub

    Public Sub savenotes()
        ' A second call that arrives while a save is still running returns here without doing
        ' anything.
        If savecounter = 0 Then savecounter = 1 Else Exit Sub
        ' The same user name is stored with every inserted note.
        Dim username As String = "xxx"
        Dim words As String = TextBox2.Text
        Dim mydate As Date = CType(cmbDate.Text, Date)

        'Declare a SqlCeConnection and SqlCeCommand object
        Dim sqlCn As SqlCeConnection = Nothing

        Try

            'Initialize the connection
            sqlCn = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")

            'Initialize the command
            Dim sqlCmd As SqlCeCommand = sqlCn.CreateCommand()
            ' The placeholders are positional, so parameters must be added in the order user_name,
            ' date, words. The names are only used to set the values.
            sqlCmd.CommandText = "Insert Into notes(user_name,date,words) Values (?,?,?)"

            'Add parameters
            sqlCmd.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
            sqlCmd.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
            sqlCmd.Parameters.Add(New SqlCeParameter("words", SqlDbType.NChar, 255))

            'Set values for parameters
            sqlCmd.Parameters("user_name").Value = username
            sqlCmd.Parameters("words").Value = words
            sqlCmd.Parameters("date").Value = mydate

            ' Existing notes for the date are updated; a new row is inserted only when none exist.
            Dim updCmd As SqlCeCommand = sqlCn.CreateCommand()
            ' The update matches on date alone, so it rewrites every note row for that date
            ' whatever its user name.
            updCmd.CommandText = "Update notes Set words = ? Where date = ?"
            updCmd.Parameters.Add(New SqlCeParameter("words", SqlDbType.NChar, 255))
            updCmd.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
            updCmd.Parameters("words").Value = words
            updCmd.Parameters("date").Value = mydate

            'Open the SqlCeConnection
            sqlCn.Open()

            'Finally execute the command
            'NonQuery refers to MS-SQL commands we don't expect to return any records
            'For example INSERT, UPDATE, DELETE
            'If we were performing a QUERY for the purposes of reading data we would use the Reader.
            If updCmd.ExecuteNonQuery() = 0 Then sqlCmd.ExecuteNonQuery()
        Catch ex As SqlCeException
            MsgBox("Sorry, your notes could not be saved. " & ex.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
            ' Reset before leaving so that a later save is not blocked by the guard.
            savecounter = 0
            Exit Sub

        Finally
            If sqlCn.State = System.Data.ConnectionState.Open Then
                sqlCn.Close()
            End If
        End Try


        ' Only reached after a successful save, because the catch block exits early.
        Dim resp As Microsoft.VisualBasic.MsgBoxResult = MsgBox("Your notes for " & mydate & " have been saved. Would you like to add another note for a different date?", MsgBoxStyle.YesNo, "Workout Wizard")

        ' Both answers return to the date panel. No also hides the form.
        If resp = MsgBoxResult.Yes Then
            date_panel.BringToFront()
        Else
            date_panel.BringToFront()

            Me.Hide()
        End If

        ' Released only after the user answers the prompt, so any save request made while it is
        ' open is ignored.
        savecounter = 0
    End Sub

End Class
