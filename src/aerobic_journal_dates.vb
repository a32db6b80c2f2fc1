' Lets the user browse logged cardio workouts by date from a SQL Server CE database. On load it
' sets up the list view's seven columns and fills the date combo box with each distinct stored
' date, newest first. Picking a date runs a parameterised query for that date. It lists one row
' per exercise with its level, speed, duration, distance, max heart rate and calories, and shows
' the date in long form. The button reloads the date list, and the menu item opens a new wizard
' form.
Imports System.Data.SQLServerCe
Public Class aerobic_journal_dates
    Inherits System.Windows.Forms.Form
    Private longDate As Date
    Private dateCoverter1 As String
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click


        ' Any existing wizard is closed before a replacement is made, so only the newest instance
        ' stays referenced.
        If frmWorkoutWizard Is Nothing Then
            frmWorkoutWizard = New WorkoutWizard()
        Else
            frmWorkoutWizard.Close()
            frmWorkoutWizard = New WorkoutWizard()
        End If

        frmWorkoutWizard.Show()

    End Sub


    Private Sub wts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormatListView()
        LoadDate()
    End Sub

    Private Function ApplicationLocation() As String
        Dim path As String = _
        System.IO.Path.GetDirectoryName( _
        System.Reflection.Assembly.GetExecutingAssembly().GetName().CodeBase.ToString())

        Return path
    End Function

    Private Sub LoadDate()


        Dim SQLcommand As SqlCeCommand
        Dim cn As New SQLServerCe.SqlCeConnection("Data Source=\My Documents\pww_cardio_dbase.sdf")

        cn.Open()

        ' DISTINCT folds several workouts on the same day into one combo entry, and DESC puts the
        ' most recent date first.
        SQLcommand = New SQLServerCe.SqlCeCommand("SELECT DISTINCT date FROM cardioworkout_ppc ORDER BY date DESC", cn)
        Dim rdrDate As SQLServerCe.SqlCeDataReader = SQLcommand.ExecuteReader()

        ' Clearing first stops a repeated Button1 click from adding every date a second time.
        cmbDate.Items.Clear()
        'reference /articles/645746.aspx


        While rdrDate.Read
            ' Each date is kept as plain text. showDate sends that same text back as @date and
            ' parses it with CDate, so this string form must round-trip to both.
            dateCoverter1 = CType(rdrDate("date"), String)

            cmbDate.Items.Add(dateCoverter1)
        End While

        rdrDate.Close()
        cn.Close()


    End Sub

    Private Sub FormatListView()
        lvwOrder.View = View.Details
        lvwOrder.Columns.Add("Exercise", 130, HorizontalAlignment.Left)
        ' A width of -2 sizes each of these columns to fit its header text.
        lvwOrder.Columns.Add("Level", -2, HorizontalAlignment.Left)
        lvwOrder.Columns.Add("Speed", -2, HorizontalAlignment.Left)
        lvwOrder.Columns.Add("Duration", -2, HorizontalAlignment.Left)
        lvwOrder.Columns.Add("Distance", -2, HorizontalAlignment.Left)
        lvwOrder.Columns.Add("Heart Rate", -2, HorizontalAlignment.Left)
        lvwOrder.Columns.Add("Cals Burned", -2, HorizontalAlignment.Left)

    End Sub
    Private Sub showDate()

        Dim cn As New SqlCeConnection("Data Source=\My Documents\pww_cardio_dbase.sdf")
        'set up the SQL command and environment
        Dim SQLcommand As SqlCeCommand

        cn.Open()

        Dim sql As String

        Dim dist As Single
        Dim dura As Single
        Dim heartrate As Integer
        Dim cals As Integer
        Dim level1 As Single
        Dim speed As Single
        Dim item As ListViewItem

        'reference/articles/645746.aspx
        sql = "SELECT exercise,level,speed,duration,distance,max_hr,cals_burned FROM cardioworkout_ppc WHERE "
        ' The combo text is bound through @date rather than joined into the SQL string.
        sql += "(" + "date = @date"
        sql += ")  ORDER BY exercise "

        SQLcommand = New SQLServerCe.SqlCeCommand(sql, cn)
        SQLcommand.Parameters.Add(New SqlCeParameter("@date", CObj(cmbDate.Text)))
        Dim rdr As SQLServerCe.SqlCeDataReader = SQLcommand.ExecuteReader()

        ' CDate parses with the current culture, and text that is not a valid date throws here.
        longDate = CDate(cmbDate.Text)


        TextBox1.Text = longDate.ToLongDateString

        lvwOrder.Items.Clear()
        While rdr.Read

            'reference /articles/645746.aspx
            Dim exercise As String = CType(rdr("exercise"), String)
            item = New ListViewItem(exercise)

            ' Subitems must be added in the same order as the column headers made in
            ' FormatListView, or values land under the wrong heading.
            level1 = CType(rdr("level"), Single)

            item.SubItems.Add(CStr(level1))


            speed = CType(rdr("speed"), Single)

            item.SubItems.Add(CStr(speed))


            dura = CType(rdr("duration"), Single)
            item.SubItems.Add(CStr(dura))


            dist = CType(rdr("distance"), Single)
            item.SubItems.Add(CStr(dist))

            heartrate = CType(rdr("max_hr"), Integer)
            item.SubItems.Add(CStr(heartrate))


            cals = CType(rdr("cals_burned"), Integer)
            item.SubItems.Add(CStr(cals))

            lvwOrder.Items.Add(item)

        End While

        rdr.Close()




        cn.Close()
    End Sub

    Private Sub cmbDate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDate.SelectedIndexChanged
        ' When nothing is selected, the list and date box are blanked instead of querying with
        ' empty text.
        If cmbDate.SelectedIndex = -1 Then
            lvwOrder.Items.Clear()
            TextBox1.Text = " "
        Else
            showDate()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Reloading clears the combo items, which also drops the current selection.
        LoadDate()

    End Sub
End Class
