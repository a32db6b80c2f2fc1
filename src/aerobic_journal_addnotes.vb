' Lets the user pick a date of logged cardio workouts, see that day's exercises in a list view,
' and view or add a note for that date, all against a SQL Server CE file under \My Documents. On
' load, list view columns are created and the date combo is filled with the distinct workout
' dates, newest first. Picking a date calls showDate to fill the list and a long-date text box;
' the worksheet button then swaps in notes_panel and loads any stored note for that date. Saving
' inserts a new aerobic_notes row and returns to date_panel. Each database method opens and closes
' its own connection.
Imports System.Data
Imports System.Data.SqlServerCe
Imports System.Drawing
Imports System.IO.Path
Imports System.Reflection.Assembly

Public Class aerobic_journal_addnotes
    ''' <summary>
    ''' Parsed copy of the selected combo text; it is set and read only in showDate.
    ''' </summary>
    Dim longDate As Date

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Holds the last date string read by LoadDate; nothing else reads it.
    ''' </summary>
    Dim dateCoverter1 As String

#Region "Move to Another Form"
    ''' <summary>
    ''' Closes any existing wizard before creating a new one, so this menu item never leaves two
    ''' instances behind in frmWorkoutWizard.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If frmWorkoutWizard Is Nothing Then
            frmWorkoutWizard = New WorkoutWizard
        Else
            frmWorkoutWizard.Close()
            frmWorkoutWizard = New WorkoutWizard()
        End If
        frmWorkoutWizard.Show()
    End Sub
#End Region

#Region "Load Notes - View Existing"
    Private Sub Worsheetbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Worsheetbtn.Click
        '***TEST TO SEE IF A DATE HAS BEEN SELECTED****
        If cmbDate.Text = "" Then
            MsgBox("Sorry, notes can only be added to specific dates. Please go back and select a date or save a worksheet.", MsgBoxStyle.OkOnly, "Workout Wizard")
            Exit Sub
        End If

        Dim con1 As SqlCeConnection
        Dim cmd As SqlCeCommand
        Dim rs As SqlCeDataReader

        notes_panel.BringToFront()
        TextBox2.Focus()
        ' Cleared first so a date with no stored note shows an empty box instead of the previous
        ' date's note.
        TextBox2.Text = ""
        con1 = New SqlCeConnection("Data Source=\My Documents\pww_cardio_dbase.sdf")
        con1.Open()

        '****************QUERY TO DATABASE***********************
        Dim comd As String = "SELECT words FROM aerobic_notes WHERE "
        comd = comd & "(date = @date"
        comd = comd & ") "
        '*****************************************************

        cmd = New SqlCeCommand(comd, con1)
        cmd.Parameters.AddWithValue("@date", cmbDate.Text)
        rs = cmd.ExecuteReader()

        ' savenotes always inserts, so a date can have several note rows; each row overwrites the
        ' text box and the last one read is shown.
        Do While rs.Read = True
            Dim notes As String = CStr(rs.Item("words"))
            TextBox2.Text = notes
        Loop
        rs.Close()
        con1.Close()
    End Sub
#End Region

#Region "Move to Another Form"
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Returns to the date panel without saving the note text.
        date_panel.BringToFront()
    End Sub
#End Region

    Private Sub aerobic_journal_addnotes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Columns must exist before rows are added; Load runs once per form instance, so they are
        ' added once.
        FormatListView()
        LoadDate()
    End Sub

    '****************FUNCTION/SUB - FIND THE DIRECTORY****************
    Private Function ApplicationLocation() As String
        Dim loc As String
        ' Takes the directory part of the executing assembly's CodeBase.
        loc = GetDirectoryName(GetExecutingAssembly().GetName().CodeBase.ToString)
        Return loc
    End Function

    '************************** LOAD DATES *************************
    Private Sub LoadDate()
        Dim con1 As SqlCeConnection
        Dim cmd As SqlCeCommand


        con1 = New SqlCeConnection("Data Source=\My Documents\pww_cardio_dbase.sdf")
        con1.Open()

        '****************QUERY TO DATABASE***********************
        cmd = New SqlCeCommand("SELECT DISTINCT date FROM cardioworkout_ppc ORDER BY date DESC", con1)
        '*****************************************************

        Dim rs As SqlCeDataReader = cmd.ExecuteReader()

        ' Cleared so that refreshing through Button1 does not duplicate entries.
        cmbDate.Items.Clear()
        Do While rs.Read = True
            dateCoverter1 = CStr(rs.Item("date"))
            cmbDate.Items.Add(dateCoverter1)
        Loop

        rs.Close()

        con1.Close()
    End Sub

    '************************** FORMAT LISTVIEW *************************
    Private Sub FormatListView()
        lvwOrder.View = View.Details
        lvwOrder.Columns.Add("Exercise", 130, HorizontalAlignment.Center)
        ' A width of -2 makes the ListView size the column to fit its header text.
        lvwOrder.Columns.Add("Level", -2, HorizontalAlignment.Left)
        lvwOrder.Columns.Add("Speed", -2, HorizontalAlignment.Left)
        lvwOrder.Columns.Add("Duration", -2, HorizontalAlignment.Left)
        lvwOrder.Columns.Add("Distance", -2, HorizontalAlignment.Left)
        lvwOrder.Columns.Add("Heart Rate", -2, HorizontalAlignment.Left)
        lvwOrder.Columns.Add("Cals Burned", -2, HorizontalAlignment.Left)
    End Sub

    '****************QUERY TO DATABASE***********************
    Private Sub showDate()
        Dim con1 As SqlCeConnection
        Dim cmd As SqlCeCommand

        Dim exercise As String
        Dim level As Single
        Dim duration As Single
        Dim speed As Single
        Dim MaxHr As Integer
        Dim calsBurned As Integer
        Dim distance As Single

        con1 = New SqlCeConnection("Data Source=\My Documents\pww_cardio_dbase.sdf")
        con1.Open()
        Dim comd As String = "SELECT exercise,level,speed,duration,distance,max_hr,cals_burned FROM cardioworkout_ppc WHERE "
        comd = comd & "(date = @date"
        comd = comd & ")  ORDER BY exercise "
        '*****************************************************
        cmd = New SqlCeCommand(comd, con1)
        cmd.Parameters.AddWithValue("@date", cmbDate.Text)

        Dim rs As SqlCeDataReader = cmd.ExecuteReader()
        ' CDate parses with the current culture and throws if the combo text is not a date.
        longDate = CDate(cmbDate.Text)
        TextBox1.Text = longDate.ToLongDateString

        '********************** FORMAT LIST VIEW *****************************
        lvwOrder.Items.Clear()
        ' Each row becomes one item: exercise is the main text, and six subitems follow in the
        ' column order set in FormatListView. A NULL in any of these columns makes its conversion
        ' throw.
        Do While rs.Read = True
            exercise = CStr(rs.Item("exercise"))
            Dim lvwItem As New ListViewItem(exercise)

            level = CSng(rs.Item("level"))
            lvwItem.SubItems.Add(CStr(level))

            speed = CSng(rs.Item("speed"))
            lvwItem.SubItems.Add(CStr(speed))

            duration = CSng(rs.Item("duration"))
            lvwItem.SubItems.Add(CStr(duration))

            distance = CSng(rs.Item("distance"))
            lvwItem.SubItems.Add(CStr(distance))

            MaxHr = CInt(rs.Item("max_hr"))
            lvwItem.SubItems.Add(CStr(MaxHr))

            calsBurned = CInt(rs.Item("cals_burned"))
            lvwItem.SubItems.Add(CStr(calsBurned))

            lvwOrder.Items.Add(lvwItem)
        Loop

        rs.Close()
        con1.Close()
    End Sub
    Private Sub cmbDate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDate.SelectedIndexChanged
        ' An index of -1 means nothing is selected, so the list is emptied and the date box is set
        ' to a single space.
        If cmbDate.SelectedIndex = -1 Then
            lvwOrder.Items.Clear()
            TextBox1.Text = " "

        Else
            showDate()
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Re-reads the dates so that workouts saved elsewhere appear in the combo.
        LoadDate()
    End Sub

#Region "Save Notes"
    ''' <summary>
    ''' Re-entry flag: 1 while a save and its prompt are running, so a second Button2 click does
    ''' nothing; it is reset to 0 on a database error and after the prompt.
    ''' </summary>
    Dim savecounter As Integer = 0

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Sets a single space, not an empty string.
        TextBox2.Text = " "
        TextBox2.Focus()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        savenotes()
    End Sub

    Public Sub savenotes()
        If savecounter = 0 Then
            savecounter = 1
            Dim cmd As SqlCeCommand
            ' Every note is stored under this fixed user name.
            Dim name As String = "xxx"
            Dim words As String = TextBox2.Text
            ' Parsed outside the Try; the Catch below handles only SqlCeException.
            Dim mydatetime As Date = CDate(cmbDate.Text)
            Dim con1 As SqlCeConnection = Nothing

            Try
                con1 = New SqlCeConnection("Data Source =\My Documents\pww_cardio_dbase.sdf")
                cmd = con1.CreateCommand
                ' SQL CE binds the ? placeholders by position, so parameters must be added in
                ' column order: user_name, date, words. The names are used only to assign values
                ' below.
                cmd.CommandText = "Insert Into aerobic_notes(user_name,date,words) Values (?,?,?)"
                cmd.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                cmd.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                cmd.Parameters.Add(New SqlCeParameter("words", SqlDbType.NChar, 255))
                cmd.Parameters("user_name").Value = name
                cmd.Parameters("words").Value = words
                cmd.Parameters("date").Value = mydatetime

                con1.Open()
                cmd.ExecuteNonQuery()
            Catch oExp As SqlCeException
                MsgBox("Sorry, your notes could not be saved. " & oExp.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                savecounter = 0
                Exit Sub
            Finally
                ' Closes the connection only if Open succeeded before any failure.
                If con1.State = ConnectionState.Open Then
                    con1.Close()
                End If
            End Try

            Dim AskAboutaAnother As MsgBoxResult
            ' The date is joined into the message with the default Date-to-String conversion.
            AskAboutaAnother = MsgBox("Your notes for " & mydatetime & " have been saved. Would you like to add another note for a different date?", MsgBoxStyle.YesNo, "Workout Wizard")

            ' Both answers return to the date panel; No also hides this form.
            If AskAboutaAnother = MsgBoxResult.Yes Then
                date_panel.BringToFront()

            Else
                date_panel.BringToFront()
                Me.Hide()
            End If
            savecounter = 0
        End If
    End Sub
#End Region

End Class
