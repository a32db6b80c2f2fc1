' Lets the user pick a training-journal date from a SQL Server CE database file, see that day's
' cardio entries in a details list view and erase the whole day. On load the list view columns are
' built first, then the date combo is filled. Picking a date runs showDate, which queries the rows
' for the combo's text and fills the grid and a long-date text box. The erase button deletes every
' row with that date from the workout table and then from the notes table, and then reloads the
' combo and clears the display.
Imports System.Windows.Forms
Imports System.Data.SqlServerCe

Public Class aerobic_journal_erase_entry

    Dim testdateholder As String
    Dim dateCoverter1 As String
    Dim longDate, longDate2 As Date


    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        ' Any existing wizard form is closed and replaced, so only the newest instance stays
        ' referenced by frmWorkoutWizard.
        If frmWorkoutWizard Is Nothing Then
            frmWorkoutWizard = New WorkoutWizard
        Else
            frmWorkoutWizard.Close()
            frmWorkoutWizard = New WorkoutWizard
        End If
        'Show home menu form
        frmWorkoutWizard.Show()
        Return
    End Sub


    Private Sub wts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        FormatListView()
        LoadDate()
    End Sub

    Private Function ApplicationLocation() As String
        ' Returns the folder of the executing assembly, taken from its CodeBase string.
        Dim ApplicationPath = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.GetName.CodeBase.ToString)
        Return ApplicationPath
    End Function

    Private Sub LoadDate()
        Dim testint As Integer = 0
        Dim myConn As New SqlCeConnection("Data Source=\My Documents\pww_cardio_dbase.sdf")
        myConn.Open()
        ' DESC ordering puts the newest date first in the combo.
        Dim mycmd As New SqlCeCommand("SELECT DISTINCT date FROM cardioworkout_ppc ORDER BY date DESC", myConn)
        Dim myRdr As SqlCeDataReader = mycmd.ExecuteReader()

        'load the dates from the cardioworkout_ppc database.
        cmbDate.Items.Clear()
        While myRdr.Read
            ' Each date value is converted to a String on assignment, so the combo holds the same
            ' text form that later queries bind as @date.
            dateCoverter1 = myRdr("date")
            cmbDate.Items.Add(dateCoverter1)

        End While
        myRdr.Close()
        myConn.Close()

    End Sub

    Private Sub FormatListView()
        lvwOrder.View = View.Details
        ' Exercise gets a fixed 130-pixel width; -2 auto-sizes the other columns to their header
        ' text. showDate must add sub-items in this same column order.
        lvwOrder.Columns.Add("Exercise", 130, HorizontalAlignment.Left)
        lvwOrder.Columns.Add("Level", -2, HorizontalAlignment.Left)
        lvwOrder.Columns.Add("Speed", -2, HorizontalAlignment.Left)
        lvwOrder.Columns.Add("Duration", -2, HorizontalAlignment.Left)
        lvwOrder.Columns.Add("Distance", -2, HorizontalAlignment.Left)
        lvwOrder.Columns.Add("Heart Rate", -2, HorizontalAlignment.Left)
        lvwOrder.Columns.Add("Cals Burned", -2, HorizontalAlignment.Left)
    End Sub


    Private Sub showDate()

        Dim sqlstring As String
        Dim exercise As String
        Dim level As Single
        Dim duration As Single
        Dim distance As Single
        Dim speed As Single
        Dim max_hr As Integer
        Dim cals_burned As Integer

        Dim myConn As New SqlCeConnection("Data Source=\My Documents\pww_cardio_dbase.sdf")

        myConn.Open()
        Dim lvi As ListViewItem

        sqlstring = "SELECT exercise,level,speed,duration,distance,max_hr,cals_burned FROM cardioworkout_ppc WHERE "
        sqlstring = sqlstring & "(date = @date"
        sqlstring = sqlstring & ")  ORDER BY exercise "
        Dim mycmd As New SqlCeCommand(sqlstring, myConn)
        ' The filter uses the combo's text, not its selected item, so typed text is queried as
        ' well.
        mycmd.Parameters.AddWithValue("@date", cmbDate.Text)
        Dim myRdr As SqlCeDataReader = mycmd.ExecuteReader()


        'convert the selected date into a longdate
        longDate = (cmbDate.Text)
        TextBox1.Text = longDate.ToLongDateString()

        ' Clearing first keeps rows from a previous date from mixing with the new ones.
        lvwOrder.Items.Clear()
        While myRdr.Read
            exercise = myRdr("exercise")
            lvi = New ListViewItem(exercise)

            level = myRdr("level")
            ' Numeric values become sub-item text through implicit conversion; order here matches
            ' the Level, Speed, Duration, Distance, Heart Rate, Cals Burned columns.
            lvi.SubItems.Add(level)

            speed = myRdr("speed")
            lvi.SubItems.Add(speed)

            duration = myRdr("duration")
            lvi.SubItems.Add(duration)

            distance = myRdr("distance")
            lvi.SubItems.Add(distance)

            max_hr = myRdr("max_hr")
            lvi.SubItems.Add(max_hr)

            cals_burned = myRdr("cals_burned")
            lvi.SubItems.Add(cals_burned)
            lvwOrder.Items.Add(lvi)
        End While

        myRdr.Close()
        myConn.Close()

    End Sub

    Private Sub cmbDate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDate.SelectedIndexChanged

        ' An index of -1 means nothing is selected, so the display is reset instead of running a
        ' query.
        If cmbDate.SelectedIndex = -1 Then
            lvwOrder.Items.Clear()
            TextBox1.Text = " "
        Else
            showDate()
        End If


    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Re-reads the distinct dates so the combo reflects the current database contents.
        LoadDate()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' Only an empty combo text is rejected; any other text goes on to the confirmation.
        If cmbDate.Text = "" Then
            MsgBox("Please select the date that you wish to delete.", MsgBoxStyle.OkOnly, "Workout Wizard")
            Return
        End If

        ' YesNoCancel is used, but only Yes leads to deletion; No and Cancel both leave the data
        ' untouched.
        Dim mbrest As MsgBoxResult = MsgBox("Are you sure you want to erase this page from your training journal? All entries made on " & cmbDate.Text & " will be permanently deleted.", MsgBoxStyle.YesNoCancel, "Workout Wizard")

        If mbrest = MsgBoxResult.Yes Then

            ' The workouts and the notes are each deleted on their
            ' own connection with no shared transaction; if the notes delete fails, the workout
            ' rows are already gone.
            Dim myConn As New SqlCeConnection("Data Source=\My Documents\pww_cardio_dbase.sdf")
            myConn.Open()
            Dim sqlstring As String
            sqlstring = "DELETE FROM cardioworkout_ppc WHERE "
            sqlstring = sqlstring & "(date = @date"
            sqlstring = sqlstring & ") "
            Dim mycmd As New SqlCeCommand(sqlstring, myConn)
            mycmd.Parameters.AddWithValue("@date", cmbDate.Text)
            Dim myRdr As SqlCeDataReader = mycmd.ExecuteReader()
            myRdr.Close()
            myConn.Close()

            myConn = New SqlCeConnection("Data Source=\My Documents\pww_cardio_dbase.sdf")
            myConn.Open()
            sqlstring = "DELETE FROM aerobic_notes WHERE "
            sqlstring = sqlstring & "(date = @date"
            sqlstring = sqlstring & ") "
            mycmd = New SqlCeCommand(sqlstring, myConn)
            mycmd.Parameters.AddWithValue("@date", cmbDate.Text)
            myRdr = mycmd.ExecuteReader()
            myRdr.Close()
            myConn.Close()

            ' Reloading removes the erased date from the combo, and the grid and text box are then
            ' cleared because they still show that date.
            LoadDate()
            cmbDate.Text = ""
            lvwOrder.Items.Clear()
            TextBox1.Text = " "
            MsgBox("The page has been deleted.", MsgBoxStyle.OkOnly, "Workout Wizard")

        End If

    End Sub
End Class
