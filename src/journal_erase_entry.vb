' Lets the user pick one of the five most recent workout dates, view the sets logged on it, and
' erase every workout and notes row for that date. Loading the form builds the list view columns
' and then fills the date combo box. Choosing a date fills the list view, and the delete button
' refreshes the combo box afterwards. Each database routine opens its own connection to the same
' local file and closes it before returning.
Partial Class journal_erase_entry

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Dim testdateholder As String
    Dim dateCoverter1 As String
    Dim longDate As Date
    Dim longDate2 As Date

    ''' <summary>
    ''' Closes any WorkoutWizard already held in frmWorkoutWizard and replaces it with a new
    ''' instance, so the menu always shows a newly created wizard.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If frmWorkoutWizard Is Nothing Then
            frmWorkoutWizard = New WorkoutWizard
        Else
            frmWorkoutWizard.Close()
            frmWorkoutWizard = New WorkoutWizard
        End If
        frmWorkoutWizard.Show()
    End Sub

    Private Sub wts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Columns must exist before showDate adds subitems, which fill them in order: Exercise,
        ' Set#, Weight, Reps.
        FormatListView()
        LoadDate()

    End Sub

    Private Function ApplicationLocation() As String
        Dim strApplicationPath As String

        strApplicationPath = IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().GetName().CodeBase.ToString)

        Return strApplicationPath

    End Function
    ''' <summary>
    ''' Dates arrive newest first, and holder stops adding after five rows, so dates 1 through 8
    ''' would list as 8, 7, 6, 5, 4. The remaining rows are still read but ignored.
    ''' </summary>
    Private Sub LoadDate()
        Dim holder As Integer = 0

        Dim conn As New System.Data.SqlServerCe.SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        conn.Open()

        Dim selectCmd As New System.Data.SqlServerCe.SqlCeCommand("SELECT DISTINCT date FROM workout_ppc ORDER BY date DESC", conn)
        Dim MyReader As System.Data.SqlServerCe.SqlCeDataReader = selectCmd.ExecuteReader()
        ' Clearing first lets the refresh button and the delete handler call this again without
        ' duplicating entries.
        cmbDate.Items.Clear()
        While MyReader.Read
            If holder < 5 Then

                dateCoverter1 = CStr(MyReader.Item("date"))
                cmbDate.Items.Add(dateCoverter1)
                holder = holder + 1
            End If


        End While
        MyReader.Close()
        conn.Close()

    End Sub

    Private Sub FormatListView()

        lvwOrder.View = View.Details

        lvwOrder.Columns.Add("Exercise", 130, HorizontalAlignment.Left)
        ' A width of -2 makes the column size itself to its header text.
        lvwOrder.Columns.Add("Set#", -2, HorizontalAlignment.Left)
        lvwOrder.Columns.Add("Weight", -2, HorizontalAlignment.Left)
        lvwOrder.Columns.Add("Reps", -2, HorizontalAlignment.Left)

    End Sub
    Private Sub showDate()
        Dim setNow As Integer
        Dim repNow As Integer
        Dim weightNow As Integer

        ' CDate throws if the combo text cannot be read as a date, so this runs before any
        ' database work.
        longDate = CDate(cmbDate.Text)

        Dim conn As New System.Data.SqlServerCe.SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        conn.Open()

        ' Rows with set number zero are left out, and sorting by exercise then set number keeps
        ' each exercise's sets together and in order.
        Dim selectCmd As New System.Data.SqlServerCe.SqlCeCommand("SELECT exercise,weight,set_number,reps FROM workout_ppc WHERE " & "(date = @date) AND set_number!=0 ORDER BY exercise, set_number", conn)
        selectCmd.Parameters.AddWithValue("@date", cmbDate.Text)
        Dim MyReader As System.Data.SqlServerCe.SqlCeDataReader = selectCmd.ExecuteReader()
        Dim item_Exc As System.Windows.Forms.ListViewItem

        TextBox1.Text = longDate.ToLongDateString()

        lvwOrder.Items.Clear()


        While MyReader.Read

            Dim exerName As String = CStr(MyReader.Item("exercise"))
            item_Exc = New ListViewItem(exerName)

            setNow = CInt(MyReader.Item("set_number"))
            item_Exc.SubItems.Add(CStr(setNow))

            weightNow = CInt(MyReader.Item("weight"))
            item_Exc.SubItems.Add(CStr(weightNow))

            repNow = CInt(MyReader.Item("reps"))
            item_Exc.SubItems.Add(CStr(repNow))

            lvwOrder.Items.Add(item_Exc)

        End While
        MyReader.Close()
        conn.Close()
    End Sub

    Private Sub cmbDate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDate.SelectedIndexChanged
        ' An index of -1 means nothing is selected, so the list is emptied and the date box is set
        ' to a single space instead of querying.
        If cmbDate.SelectedIndex = -1 Then
            lvwOrder.Items.Clear()
            TextBox1.Text = Chr(32)
        Else
            showDate()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        LoadDate()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Only an empty box is refused here. Typed text that matches no listed date still reaches
        ' the delete queries.
        If cmbDate.Text = "" Then
            MsgBox("Please select the date that you wish to delete.", MsgBoxStyle.OkOnly, "Workout Wizard")
        Else
            Dim cmd As System.Data.SqlServerCe.SqlCeCommand
            Dim conn As System.Data.SqlServerCe.SqlCeConnection
            Dim MyReader As System.Data.SqlServerCe.SqlCeDataReader
            Dim msgSave As MsgBoxResult
            ' Only Yes goes on to delete. No and Cancel both leave the data untouched.
            msgSave = MsgBox("Are you sure you want to erase this page from your training journal? All entries made on " & cmbDate.Text & " will be permanently deleted.", MsgBoxStyle.YesNoCancel, "Workout Wizard")
            If msgSave = MsgBoxResult.Yes Then
                conn = New System.Data.SqlServerCe.SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
                conn.Open()

                Dim sql As String
                sql = "DELETE FROM workout_ppc WHERE "
                sql = sql & "(date = @date"
                sql = sql & ") "
                cmd = New System.Data.SqlServerCe.SqlCeCommand(sql, conn)
                cmd.Parameters.AddWithValue("@date", cmbDate.Text)
                ' The DELETE runs through ExecuteReader, and the reader is closed before the same
                ' connection is used for the next command.
                MyReader = cmd.ExecuteReader()
                MyReader.Close()

                ' The notes delete is a separate command, so if it fails the workout rows for that
                ' date are already gone.
                sql = "DELETE FROM notes WHERE "
                sql = sql & "(date = @date"
                sql = sql & ") "
                cmd = New System.Data.SqlServerCe.SqlCeCommand(sql, conn)
                cmd.Parameters.AddWithValue("@date", cmbDate.Text)
                MyReader = cmd.ExecuteReader()

                MyReader.Close()
                conn.Close()
                ' Reloading drops the erased date from the combo box before the confirmation is
                ' shown.
                LoadDate()
                MsgBox("The page has been deleted.", MsgBoxStyle.OkOnly, "Workout Wizard")
            End If
        End If
    End Sub

End Class
