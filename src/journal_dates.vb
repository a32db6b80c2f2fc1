' Shows a local SQL Server CE workout log by date. On load the list view gets its four columns,
' then the combo box is filled with the five most recent distinct workout dates. Picking a date
' runs showDate, which writes the long form of the date to TextBox1 and lists that day's exercise
' sets. Button1 reloads the dates, and MenuItem1 opens a new workout wizard through the shared
' formTracker slot.
Partial Public Class journal_dates

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    ''' <summary>
    ''' Set only by showDate from the combo box text, then formatted for TextBox1.
    ''' </summary>
    Dim longDate As DateTime    'dim longDate as date
    ''' <summary>
    ''' Holds the last date string that LoadDate added to the combo box.
    ''' </summary>
    Dim dateCoverter1 As String     'coverts date to string

    ''' <summary>
    ''' formTracker holds at most one wizard, so any open wizard is closed and replaced rather than
    ''' shown a second time.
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

    Private Sub wts_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' FormatListView adds columns without clearing them, so it must run only once per form, as
        ' it does here, before any rows are loaded.
        FormatListView()
        LoadDate()
    End Sub

    Private Function ApplicationLocation() As String
        Dim AppLocal As String = System.IO.Path.GetDirectoryName( _
        System.Reflection.Assembly.GetExecutingAssembly().GetName().CodeBase.ToString)
        Return AppLocal
    End Function

    Private Sub LoadDate()
        Dim tmrdr As System.Data.SqlServerCe.SqlCeDataReader
        Dim cmd As System.Data.SqlServerCe.SqlCeCommand
        Dim cnnCE As System.Data.SqlServerCe.SqlCeConnection
        Dim display As Integer = 0      'Controls how many dates are being displayed
        cnnCE = New System.Data.SqlServerCe.SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        cnnCE.Open()
        cmd = New System.Data.SqlServerCe.SqlCeCommand("SELECT " & _
                                                       "DISTINCT date " & _
                                                       "FROM workout_ppc " & _
                                                       "ORDER BY date DESC", cnnCE)
        tmrdr = cmd.ExecuteReader
        ' Clearing first lets Button1 reload the list without duplicating dates.
        cmbDate.Items.Clear()

        ' The reader goes through every row, but only the first five are added; with DESC order
        ' these are the newest, so eight dates give the five latest.
        While tmrdr.Read
            If display < 5 Then
                dateCoverter1 = CStr(tmrdr.Item("date"))
                cmbDate.Items.Add(dateCoverter1)
                display += 1
            End If
        End While

        tmrdr.Close()
        cnnCE.Close()
    End Sub

    Private Sub FormatListView()
        lvwOrder.View = System.Windows.Forms.View.Details
        lvwOrder.Columns.Add("Exercise", 130, HorizontalAlignment.Left)
        ' A width of -2 sizes the column to fit its header text.
        lvwOrder.Columns.Add("Set#", -2, HorizontalAlignment.Left)
        lvwOrder.Columns.Add("Weight", -2, HorizontalAlignment.Left)
        lvwOrder.Columns.Add("Reps", -2, HorizontalAlignment.Left)
    End Sub

    Private Sub showDate()

        ' CDate parses the combo text with the current culture and throws if the text is not a
        ' date.
        longDate = CDate(cmbDate.Text)      'change  the date format to long format
        TextBox1.Text = longDate.ToLongDateString

        Dim pwwConnCE As System.Data.SqlServerCe.SqlCeConnection
        Dim pwwCmdCE As System.Data.SqlServerCe.SqlCeCommand
        pwwConnCE = New System.Data.SqlServerCe.SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        pwwConnCE.Open()

        Dim drCe As System.Data.SqlServerCe.SqlCeDataReader
        Dim lvwSelect As System.Windows.Forms.ListViewItem
        Dim lvwQty, lvwWeight As Integer
        Dim sSQL As String

        'select statement
        sSQL = "SELECT exercise,weight,set_number,reps FROM workout_ppc WHERE "
        sSQL = sSQL & "(date = @date"
        ' Rows with set_number 0 are left out, and the sort keeps each exercise's sets together in
        ' ascending set order.
        sSQL = sSQL & ") AND set_number!=0 ORDER BY exercise, set_number"

        pwwCmdCE = New System.Data.SqlServerCe.SqlCeCommand(sSQL, pwwConnCE) 'sSQL is an expression of a sql query
        ' The parameter is bound to the raw combo text, the same string LoadDate read from the
        ' date column.
        pwwCmdCE.Parameters.AddWithValue("@date", cmbDate.Text)
        drCe = pwwCmdCE.ExecuteReader                                        'sqlce command or datareader

        lvwOrder.Items.Clear()

        While drCe.Read
            Dim myexercise As String = CStr(drCe.Item("exercise"))
            lvwSelect = New ListViewItem(myexercise)

            ' lvwQty is used twice, first for the set number and later for reps.
            lvwQty = CInt(drCe.Item("set_number"))
            lvwSelect.SubItems.Add(CStr(lvwQty))

            lvwWeight = CInt(drCe.Item("weight"))
            lvwSelect.SubItems.Add(CStr(lvwWeight))

            lvwQty = CInt(drCe.Item("reps"))
            lvwSelect.SubItems.Add(CStr(lvwQty))

            lvwOrder.Items.Add(lvwSelect)
        End While

        drCe.Close()
        pwwConnCE.Close()

    End Sub

    Private Sub cmbDate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDate.SelectedIndexChanged

        ' An index of -1 means nothing is selected, so the detail list is cleared and TextBox1 is
        ' set to a single space.
        If cmbDate.SelectedIndex = -1 Then
            lvwOrder.Items.Clear()
            TextBox1.Text = " "
        Else
            showDate()

        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Only the date list is reloaded; rows already in the list view stay until another date is
        ' selected.
        LoadDate()
    End Sub

End Class
