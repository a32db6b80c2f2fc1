' Shows workout journal entries for one exercise at a time. On load it sets up four list columns,
' then fills the combo with each distinct exercise in the workout_ppc table. Picking an exercise
' runs showDate, which lists that exercise's sets one row per set. Button1 refreshes the combo,
' and the menu item opens a fresh wizard form.
Option Explicit On
Imports System.Data.SqlServerCe
Imports System.Drawing
Imports System.IO
Imports System.Reflection

Public Class journal_exercises
    Dim testdateholder As String
    Dim dateCoverter1 As String
    Dim longDate As Date
    Dim longDate2 As Date
    ''' <summary>
    ''' Any wizard held in the shared formTracker slot is closed and replaced, so a new
    ''' WorkoutWizard is shown each time.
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
    Private Sub wts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Columns are created before any rows can arrive, so the subitems added in showDate have
        ' columns to land in.
        FormatListView()
        LoadDate()
    End Sub
    Private Function ApplicationLocation() As String
        Dim strPath As String
        strPath = Path.GetDirectoryName _
                  (Assembly.GetExecutingAssembly.GetName.CodeBase.ToString)
        Return (strPath)
    End Function
    Private Sub LoadDate()
        Dim sqlCmd As SqlCeCommand
        Dim sqlConn1 As SqlCeConnection

        ' Each query opens its own connection to the database file at a fixed device path and
        ' closes it once the reader is finished.
        sqlConn1 = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        sqlConn1.Open()

        ' Populate the combo box with the distinct exercises in the journal.
        sqlCmd = New SqlCeCommand("SELECT DISTINCT exercise FROM workout_ppc ORDER BY exercise ASC", sqlConn1)

        Dim sqlReader As SqlCeDataReader

        sqlReader = sqlCmd.ExecuteReader()
        ' Clearing first lets a refresh from Button1 replace the exercise list instead of
        ' appending duplicates.
        cmbDate.Items.Clear()
        While sqlReader.Read()
            dateCoverter1 = sqlReader("exercise")
            cmbDate.Items.Add(dateCoverter1)
        End While
        sqlReader.Close()
        sqlConn1.Close()
    End Sub
    Private Sub FormatListView()
        lvwOrder.View = View.Details

        ' Create columns for the items and subitems.
        'width of -2 indicates auto-size.
        lvwOrder.Columns.Add("Date", 100, HorizontalAlignment.Center)
        lvwOrder.Columns.Add("Set#", -2, HorizontalAlignment.Center)
        lvwOrder.Columns.Add("Weight", -2, HorizontalAlignment.Center)
        lvwOrder.Columns.Add("Reps", -2, HorizontalAlignment.Center)
    End Sub
    Private Sub showDate()
        Dim sqlCmd As SqlCeCommand
        Dim sqlConn1 As SqlCeConnection
        sqlConn1 = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        sqlConn1.Open()
        Dim sqlReader As SqlCeDataReader
        Dim ListItemDate As String
        Dim tempString As String

        ' The exercise name is passed as the @exercise parameter rather than spliced into the
        ' text. Rows with set number 0 are skipped, and the rest come back ordered by date and
        ' then by set number.
        tempString = "SELECT date,exercise,weight,set_number,reps FROM workout_ppc WHERE "
        tempString = tempString & "(exercise = @exercise"
        tempString = tempString & ") AND set_number!=0 ORDER BY date,exercise,set_number"

        sqlCmd = New SqlCeCommand(tempString, sqlConn1)
        sqlCmd.Parameters.AddWithValue("@exercise", cmbDate.Text)
        Dim textreps As Integer
        Dim textweight As Integer
        Dim textnumber As Integer
        sqlReader = sqlCmd.ExecuteReader()
        lvwOrder.Items.Clear()

        While sqlReader.Read()
            ListItemDate = sqlReader("date")
            ' Subitems must follow the column order from FormatListView: set number, weight, reps.
            ' Each value passes through an Integer variable, so it is shown as a whole number.
            Dim listitems1 As New ListViewItem(ListItemDate)
            textnumber = sqlReader("set_number")
            listitems1.SubItems.Add(textnumber)
            textweight = sqlReader("weight")
            listitems1.SubItems.Add(textweight)
            textreps = sqlReader("reps")
            listitems1.SubItems.Add(textreps)
            lvwOrder.Items.Add(listitems1)
        End While
        sqlReader.Close()
        sqlConn1.Close()

    End Sub
    Private Sub cmbDate_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDate.SelectedIndexChanged
        If cmbDate Is Nothing Then
            lvwOrder.Items.Clear()
            Return
        End If

        showDate()
    End Sub

    ''' <summary>
    ''' Re-running LoadDate picks up exercises added since the form opened.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        LoadDate()
    End Sub
End Class
