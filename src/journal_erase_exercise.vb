' Lets the user delete every logged entry for one exercise on one workout date from a local SQL
' Server Compact database. On load, the form sets up the list view columns and fills the date
' combo with the five newest distinct dates. Picking a date shows that day's sets in the list view
' and fills the exercise combo with that day's exercises. The delete button asks for confirmation,
' then runs a DELETE filtered by both combos and reruns the same two queries so the display
' matches the table. Each query opens and closes its own connection to the same database file.
Imports System.Data.SqlServerCe
Imports System.IO

Public Class journal_erase_exercise
    Dim testdateholder As String
    Dim dateCoverter1 As String
    Dim longDate As Date
    Dim longDate2 As Date

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Any wizard form already stored in formTracker is closed and replaced, so only the newest
        ' instance stays referenced there.
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub

    Private Sub wts_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The columns are added before any query fills rows, so subitems line up with Exercise,
        ' Set#, Weight and Reps.
        FormatListView()
        LoadDate()
    End Sub
    Private Function ApplicationLocation() As String
        'Returns the path the the program is run from. 
        Dim appLocation As String
        appLocation = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.GetName.CodeBase.ToString)
        Return appLocation
    End Function
    Private Sub LoadDate()
        Dim cmd As SqlCeCommand
        Dim reader As SqlCeDataReader
        Dim i As Integer
        i = 0
        Dim cn As New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        cn.Open()

        'Note, the statement below only reads the unique dates.
        cmd = New SqlCeCommand("SELECT DISTINCT date FROM workout_ppc ORDER BY date DESC", cn)

        reader = cmd.ExecuteReader
        cmbDate.Items.Clear()
        Do While reader.Read()
            ' Every row is read, but only the first five are added; since the query sorts
            ' descending, seven stored dates yield the newest five.
            If i < 5 Then
                dateCoverter1 = CType(reader("date"), String)
                cmbDate.Items.Add(dateCoverter1)
                i = i + 1
            End If
        Loop

        reader.Close()
        cn.Close()
    End Sub
    Private Sub FormatListView()
        'Set column size and alignment
        Me.lvwOrder.View = View.Details
        Me.lvwOrder.Columns.Add("Exercise", 75, HorizontalAlignment.Center)
        Me.lvwOrder.Columns.Add("Set#", 50, HorizontalAlignment.Center)
        Me.lvwOrder.Columns.Add("Weight", 50, HorizontalAlignment.Center)
        Me.lvwOrder.Columns.Add("Reps", 50, HorizontalAlignment.Center)
    End Sub
    Private Sub showDate()
        Dim cmd As SqlCeCommand
        Dim cn As New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        ' The combo text is converted to a Date only so TextBox1 can show it in long form; the
        ' query below still filters on the raw text.
        longDate = cmbDate.Text
        TextBox1.Text = longDate.ToLongDateString
        cn.Open()
        Dim reader As SqlCeDataReader
        Dim lvwItem As ListViewItem
        Dim i, myset As Integer
        Dim SQL As String
        SQL = "SELECT exercise,weight,set_number,reps FROM workout_ppc WHERE "
        SQL = SQL & "(date = @date"
        ' Rows with set_number 0 are left out of the list, and the rest are grouped by exercise
        ' with sets in ascending order.
        SQL = SQL & ") AND set_number!=0 ORDER BY exercise, set_number"

        cmd = New SqlCeCommand(SQL, cn)
        cmd.Parameters.AddWithValue("@date", cmbDate.Text)
        reader = cmd.ExecuteReader

        lvwOrder.Items.Clear()
        Do While reader.Read()
            Dim TempString As String
            TempString = reader("exercise")
            lvwItem = New ListViewItem(TempString)
            myset = reader("set_number")
            lvwItem.SubItems.Add(myset)
            Dim TempWeight As Integer
            TempWeight = reader("weight")
            lvwItem.SubItems.Add(TempWeight)
            i = reader("reps")
            lvwItem.SubItems.Add(i)
            lvwOrder.Items.Add(lvwItem)
        Loop

        reader.Close()
        cn.Close()
    End Sub

    Private Sub cmbDate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDate.SelectedIndexChanged
        ' With no selection, the list, the exercise combo and the date label are all cleared
        ' instead of queried.
        If cmbDate.SelectedIndex = -1 Then
            lvwOrder.Items.Clear()
            cmbExercise.Items.Clear()
            TextBox1.Text = " "
        Else
            showDate()
            LoadExercise()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Rereads the dates, for example after entries were added or removed elsewhere.
        LoadDate()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The date is checked first, so if both combos are empty only the date prompt appears.
        If cmbDate.Text = "" Or cmbExercise.Text = "" Then
            If cmbDate.Text = "" Then
                MsgBox("Please select the date that you wish to delete.", MsgBoxStyle.OkOnly, "Workout Wizard")
            ElseIf cmbExercise.Text = "" Then
                MsgBox("Please select the exercise that you wish to delete.", MsgBoxStyle.OkOnly, "Workout Wizard")
            End If
        Else
            Dim delEntry As MsgBoxResult
            delEntry = MsgBox("All " & cmbExercise.Text & " entries made on " & cmbDate.Text & " will be permanently deleted.", MsgBoxStyle.YesNoCancel, "Workout Wizard")

            ' Only Yes deletes; No and Cancel both leave the table unchanged.
            If delEntry = MsgBoxResult.Yes Then
                Dim cmd As SqlCeCommand
                Dim cn As New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
                cn.Open()
                Dim reader As SqlCeDataReader
                Dim SQL As String
                SQL = "DELETE FROM workout_ppc WHERE "
                SQL = SQL & "(date = @date"
                SQL = SQL & ") AND "
                SQL = SQL & "(exercise = @exercise"
                SQL = SQL & ")"

                cmd = New SqlCeCommand(SQL, cn)
                cmd.Parameters.AddWithValue("@date", cmbDate.Text)
                cmd.Parameters.AddWithValue("@exercise", cmbExercise.Text)
                ' The DELETE runs through ExecuteReader, and the reader is closed at once because
                ' it returns no rows to read.
                reader = cmd.ExecuteReader
                reader.Close()
                cn.Close()
                ' The view is refreshed after the connection closes; if the chosen exercise no
                ' longer exists, it drops out of the exercise combo.
                showDate()
                LoadExercise()
                MsgBox("The entry has been deleted.", MsgBoxStyle.OkOnly, "Workout Wizard")
            End If
        End If
    End Sub

    Private Sub LoadExercise()
        Dim cmd As SqlCeCommand
        Dim cn As New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        cn.Open()
        Dim reader As SqlCeDataReader
        Dim SQL As String

        SQL = "SELECT DISTINCT exercise FROM workout_ppc WHERE"
        SQL = SQL & "(date = @date"
        SQL = SQL & ") ORDER BY exercise ASC"

        cmd = New SqlCeCommand(SQL, cn)
        cmd.Parameters.AddWithValue("@date", cmbDate.Text)
        reader = cmd.ExecuteReader

        cmbExercise.Items.Clear()
        Do While reader.Read()
            ' The dateCoverter1 field is reused here to hold an exercise name, not a date.
            dateCoverter1 = CType(reader("exercise"), String)
            cmbExercise.Items.Add(dateCoverter1)
        Loop
        reader.Close()
        cn.Close()
    End Sub
End Class
