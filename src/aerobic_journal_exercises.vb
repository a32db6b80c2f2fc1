' Shows a journal of cardio workouts from a local SQL Server Compact database, one exercise at a
' time. On load the list view gets its columns and the combo box is filled with each distinct
' exercise name. Choosing a name runs a parameterised query and fills the list with that
' exercise's rows, ordered by date. The button reloads the exercise names, and the menu item opens
' a new workout wizard form.
Imports System
Imports System.Data.Sql
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.IO

Imports System.Drawing.Drawing2D
Imports System.Reflection


Public Class aerobic_journal_exercises

    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If (frmWorkoutWizard Is Nothing) Then
            frmWorkoutWizard = New WorkoutWizard
        Else
            ' The open wizard is closed before it is replaced, so the frmWorkoutWizard reference
            ' never leaves an older instance on screen.
            frmWorkoutWizard.Close()
            frmWorkoutWizard = New WorkoutWizard
        End If
        frmWorkoutWizard.Show()
    End Sub

    Private Sub wts_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormatListView()
        LoadDate()

    End Sub

    Private Function ApplicationLocation() As String
        ApplicationLocation = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.GetName.CodeBase.ToString)
    End Function

    Private Sub LoadDate()
        ' The Using blocks dispose of the reader and the connection even if the query throws.
        Using connection As New SqlCeConnection("Data Source=\My Documents\pww_cardio_dbase.sdf")
        connection.Open()

        ' DISTINCT lists each exercise once, however many workouts were logged for it, sorted
        ' alphabetically.
        Dim command As New SqlCeCommand("SELECT DISTINCT exercise FROM cardioworkout_ppc ORDER BY exercise ASC", connection)
        Using dataReader As SqlCeDataReader = command.ExecuteReader
        ' Clearing first keeps a reload from the button from adding the same names again.
        cmbDate.Items.Clear()

        While dataReader.Read
            dateCoverter1 = dataReader("exercise")
            cmbDate.Items.Add(dateCoverter1)

        End While

        dataReader.Close()
        End Using
        connection.Close()
        End Using
    End Sub

    Private Sub FormatListView()

        ' Initialise the ListView
        lvwOrder.View = View.Details
        ' The columns must stay in the same order as the SubItems that showDate adds, because rows
        ' are filled by position. Width -2 sizes each column to its header text.
        lvwOrder.Columns.Add("Date", 100, HorizontalAlignment.Center)
        lvwOrder.Columns.Add("Level", -2, HorizontalAlignment.Left)
        lvwOrder.Columns.Add("Speed", -2, HorizontalAlignment.Left)
        lvwOrder.Columns.Add("Duration", -2, HorizontalAlignment.Left)
        lvwOrder.Columns.Add("Distance", -2, HorizontalAlignment.Left)
        lvwOrder.Columns.Add("Heart Rate", -2, HorizontalAlignment.Left)
        lvwOrder.Columns.Add("Cals Burned", -2, HorizontalAlignment.Left)


    End Sub

    Private Sub showDate()
        Using connection As New SqlCeConnection("Data Source=\My Documents\pww_cardio_dbase.sdf")
        connection.Open()

        Dim i, i2, i3 As Integer
        Dim f1, f2, f3 As Single

        Dim query_string As String
        query_string = "SELECT date,exercise,level,speed,duration,distance,max_hr,cals_burned FROM cardioworkout_ppc WHERE "
        query_string = query_string + "(exercise = @exercise"
        query_string = query_string + ") ORDER BY date,exercise"

        Dim command As New SqlCeCommand(query_string, connection)
        ' The selected exercise is passed as a parameter rather than joined into the SQL text.
        command.Parameters.AddWithValue("@exercise", cmbDate.Text)

        Using dataReader As SqlCeDataReader = command.ExecuteReader
        lvwOrder.Items.Clear()

        Dim myItem As ListViewItem

        Dim textConverter As String

        While dataReader.Read

            textConverter = dataReader("date")
            ' The date becomes the item text for the first column, and each later value fills the
            ' next column in turn.
            myItem = New ListViewItem(textConverter)

            f1 = dataReader("level")
            myItem.SubItems.Add(f1)

            f3 = dataReader("speed")
            myItem.SubItems.Add(f3)

            f2 = dataReader("duration")
            myItem.SubItems.Add(f2)

            f1 = dataReader("distance")
            myItem.SubItems.Add(f1)

            i2 = dataReader("max_hr")
            ' The Heart Rate column shows the max_hr value.
            myItem.SubItems.Add(i2)

            i = dataReader("cals_burned")
            myItem.SubItems.Add(i)


            lvwOrder.Items.Add(myItem)
        End While

        dataReader.Close()
        End Using
        connection.Close()
        End Using

    End Sub

    Private Sub cmbDate_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDate.SelectedIndexChanged

        If cmbDate Is Nothing Then
            lvwOrder.Items.Clear()
        Else
            ' Each selection change queries the database again and rebuilds the whole list.
            showDate()
        End If

    End Sub

    Private Sub Button1_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Reloads the names so that exercises added after the form loaded also appear.
        LoadDate()
    End Sub
End Class
