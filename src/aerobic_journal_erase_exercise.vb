Imports System.Data.SqlServerCe

Public Class aerobic_journal_erase_exercise

    Private testdateholder As String
    Private dateCoverter1 As String
    Private longDate As DateTime
    Private longDate2 As DateTime

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        'Open the Home Screen|Here the Top Level Screen Manager - Open
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        Else
            ' Any open home screen is closed and replaced, so formTracker only ever refers to the
            ' single newest instance.
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub

    Private Sub wts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Format the listview screen for different pieces of data
        FormatListView()

        'put date data into combo box
        LoadDate()

    End Sub
    Private Function ApplicationLocation() As String
        'get the location of the application so the database file can be found
        Dim retval As String

        ' CodeBase is the assembly's file path, and GetDirectoryName drops the file name to leave
        ' its folder.
        retval = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.GetName.CodeBase.ToString)

        Return retval

    End Function
#Region "Cardio Journal - Load PCC Dates"

    Private Sub LoadDate()
        'load combo box with valid pcc dates in cardio journal
        Dim sqlconnection1 As New SqlCeConnection("Data Source=\My Documents\pww_cardio_dbase.sdf")
        Dim command1 As SqlCeCommand
        Dim dbreader As SqlCeDataReader

        'open db connection
        sqlconnection1.Open()
        'define sql and executes it
        command1 = New SqlCeCommand("SELECT DISTINCT date FROM cardioworkout_ppc ORDER BY date DESC", sqlconnection1)

        'move the data to the reader
        dbreader = command1.ExecuteReader()

        ' The list is cleared before refilling, so pressing refresh does not add duplicate dates.
        cmbDate.Items.Clear()

        'read the data

        While dbreader.Read()
            dateCoverter1 = dbreader("date")
            ' DISTINCT with DESC lists each date once, newest first.
            cmbDate.Items.Add(dateCoverter1)
        End While

        dbreader.Close()
        'release the connection
        sqlconnection1.Close()

    End Sub

    Private Sub FormatListView()
        'format the workout listview on 7 columns
        lvwOrder.View = View.Details
        ' There are seven columns, and their order must match the order in which showDate adds
        ' subitems.
        lvwOrder.Columns.Add("Exercise", 130, HorizontalAlignment.Left)
        ' A width of -2 sizes the column to fit its header text.
        lvwOrder.Columns.Add("Level", -2, HorizontalAlignment.Left)
        lvwOrder.Columns.Add("Speed", -2, HorizontalAlignment.Left)
        lvwOrder.Columns.Add("Duration", -2, HorizontalAlignment.Left)
        lvwOrder.Columns.Add("Distance", -2, HorizontalAlignment.Left)
        lvwOrder.Columns.Add("Heart Rate", -2, HorizontalAlignment.Left)
        lvwOrder.Columns.Add("Cals Burned", -2, HorizontalAlignment.Left)
    End Sub
#End Region
#Region "Cardio Journal - Load pcc Data"

    Private Sub showDate()

        Dim sqlconnection1 As New SqlCeConnection("Data Source=\My Documents\pww_cardio_dbase.sdf")
        Dim command1 As SqlCeCommand
        Dim dbreader As SqlCeDataReader
        Dim sqlstring As String

        'open db connection
        sqlconnection1.Open()

        'limit sql to the selected date
        sqlstring = "SELECT exercise,level,speed,duration,distance,max_hr,cals_burned FROM cardioworkout_ppc WHERE "
        sqlstring = sqlstring & "(date = @date"
        sqlstring = sqlstring & ") " & " ORDER BY exercise "
        command1 = New SqlCeCommand(sqlstring, sqlconnection1)
        ' The combo items come from the date column converted to String in LoadDate, so the
        ' selected text is matched against that same column.
        command1.Parameters.Add(New SqlCeParameter("@date", cmbDate.Text))
        dbreader = command1.ExecuteReader()

        'loop thru data and load the workout listview

        longDate = cmbDate.Text
        ' longDate was set from the combo text by implicit conversion, so text that cannot be read
        ' as a date raises an exception before the list is filled.
        TextBox1.Text = longDate.ToLongDateString
        lvwOrder.Items.Clear()

        Dim str As String
        Dim strItem As String
        Dim temp As Double
        Dim intholder As Integer
        Dim lvtItem As ListViewItem
        Dim sngHolder As Single

        Dim d1 As Single
        While dbreader.Read


            'exercise
            str = dbreader("exercise")
            lvtItem = New ListViewItem(str)

            'level
            sngHolder = dbreader("level")
            ' Values are read into typed variables, so a NULL in level, speed, duration, distance,
            ' max_hr or cals_burned raises an exception when converted.
            lvtItem.SubItems.Add(sngHolder)


            'Speed
            sngHolder = dbreader("speed")
            lvtItem.SubItems.Add(sngHolder)


            'Time
            d1 = dbreader("duration")
            lvtItem.SubItems.Add(d1)


            'Distance
            sngHolder = dbreader("distance")
            lvtItem.SubItems.Add(sngHolder)


            'Max HR
            intholder = dbreader("max_hr")
            lvtItem.SubItems.Add(intholder)


            'Cals Burned
            intholder = dbreader("cals_burned")
            lvtItem.SubItems.Add(intholder)

            lvwOrder.Items.Add(lvtItem)
        End While
        dbreader.Close()
        'release the connection
        sqlconnection1.Close()

    End Sub
#End Region

    Private Sub cmbDate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDate.SelectedIndexChanged
        'a new selected index has been selected

        If cmbDate.SelectedIndex = -1 Then
            'clear the listview control
            lvwOrder.Items.Clear()
            cmbExercise.Items.Clear()
            TextBox1.Text = " "
        Else

            'a different date is selected - display data
            showDate()
            ' Both calls filter on the current cmbDate.Text, so the exercise choices always come
            ' from the date whose entries are shown.
            LoadExercise()


        End If

    End Sub



    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'this will refresh the date list
        LoadDate()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'this will delete a specific exercise from a specific day

        'first ensure that the date and exercise is selected
        If cmbDate.Text = "" Or cmbExercise.Text = "" Then

            ' The outer test already knows one field is empty. Checking the date first means a
            ' missing date is reported even when the exercise is also missing.
            If cmbDate.Text = "" Then
                MsgBox("Please select the date that you wish to delete.", MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, "Workout Wizard")
            ElseIf cmbExercise.Text = "" Then
                MsgBox("Please select the exercise that you wish to delete.", MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, "Workout Wizard")
            End If

        Else
            'delete selected exercise for the selected day

            Dim response As MsgBoxResult
            Dim str1 As String
            ' Only Yes deletes. No and Cancel both leave the data unchanged and show no further
            ' message.
            response = MsgBox("All " & cmbExercise.Text & " entries made on " & cmbDate.Text & " will be permanently deleted.", MsgBoxStyle.YesNoCancel + MsgBoxStyle.DefaultButton1, "Workout Wizard")
            If response = MsgBoxResult.Yes Then
                'yes to delete

                'this is where the record is deleted
                '//************************************************************************************************

                Dim sqlconnection1 As New SqlCeConnection("Data Source=\My Documents\pww_cardio_dbase.sdf")
                Dim command1 As SqlCeCommand
                Dim dbreader As SqlCeDataReader

                Dim sqlstring As String

                'open db connection
                sqlconnection1.Open()

                ' This removes every row for that exercise on that date, not one selected list
                ' row. The list and the exercise combo are reloaded afterwards.
                sqlstring = "DELETE FROM cardioworkout_ppc WHERE "
                sqlstring = sqlstring & "(date = @date"
                sqlstring = sqlstring & ") AND "
                sqlstring = sqlstring & "(exercise = @exercise"
                sqlstring = sqlstring & ")"
                'define the command object
                command1 = New SqlCeCommand(sqlstring, sqlconnection1)
                ' Values are passed as parameters, so a quote in an exercise name stays part of
                ' the value instead of ending the SQL text.
                command1.Parameters.Add(New SqlCeParameter("@date", cmbDate.Text))
                command1.Parameters.Add(New SqlCeParameter("@exercise", cmbExercise.Text))
                'execute and read the command
                dbreader = command1.ExecuteReader()

                'close the connections
                dbreader.Close()

                'release all connections
                sqlconnection1.Close()
                showDate()
                LoadExercise()
                '//************************************************************************************************

                MsgBox("The entry has been deleted.", MsgBoxStyle.OkOnly + MsgBoxStyle.DefaultButton1, "Workout Wizard")

                'clean up
                str1 = Nothing

            End If

        End If
    End Sub

#Region "Cardio Journal - Load PCC Exercise"

    Private Sub LoadExercise()
        'load combo box with the exercises of the selected date in cardio journal
        Dim sqlconnection1 As New SqlCeConnection("Data Source=\My Documents\pww_cardio_dbase.sdf")
        Dim command1 As SqlCeCommand
        Dim dbreader As SqlCeDataReader

        'open db connection
        sqlconnection1.Open()
        'define sql and executes it
        Dim sqlstring As String
        sqlstring = "SELECT DISTINCT exercise FROM cardioworkout_ppc WHERE"
        sqlstring = sqlstring & "(date = @date"
        sqlstring = sqlstring & ") ORDER BY exercise ASC"

        command1 = New SqlCeCommand(sqlstring, sqlconnection1)
        ' Only exercises that have at least one row on the selected date are offered, each listed
        ' once in alphabetical order.
        command1.Parameters.Add(New SqlCeParameter("@date", cmbDate.Text))

        'move the data to the reader
        dbreader = command1.ExecuteReader()

        'clear the combo box
        cmbExercise.Items.Clear()

        'read the data

        While dbreader.Read()
            dateCoverter1 = dbreader("exercise")
            cmbExercise.Items.Add(dateCoverter1)
        End While

        dbreader.Close()
        'release the connection
        sqlconnection1.Close()

    End Sub

#End Region



End Class
