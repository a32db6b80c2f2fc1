Imports System
Imports System.Data.Sql
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.IO

Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Reflection

Public Class aerobic_journal_viewnotes

#Region "?"

    ''' <summary>
    ''' Any form already held in frmWorkoutWizard is closed and replaced by a new instance before it
    ''' is shown.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If (frmWorkoutWizard Is Nothing) Then
            frmWorkoutWizard = New WorkoutWizard
        Else
            frmWorkoutWizard.Close()
            frmWorkoutWizard = New WorkoutWizard
        End If
        frmWorkoutWizard.Show()
    End Sub

#End Region

#Region "Load Procedures"
    Private Sub wts_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadDate()
    End Sub
#End Region

#Region "Loading / Initialization Routine "

    Private Function ApplicationLocation() As String
        ApplicationLocation = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.GetName.CodeBase.ToString)
    End Function

    Private Sub LoadDate()

        Dim connection As New SqlCeConnection("Data Source=\My Documents\pww_cardio_dbase.sdf")
        connection.Open()

        'DISTINCT will only show ONE member of a particular date 
        ' Then, rerun this query against the DATE, but this time, instead of 
        '       using the DISTINCT modifier
        ' we WILL use a normal SELECT statement to see ALL  date members
        Dim command As New SqlCeCommand("SELECT DISTINCT date FROM aerobic_notes ORDER BY date DESC", connection)
        Dim dataReader As SqlCeDataReader = command.ExecuteReader
        ' The list is cleared first so that Refresh replaces the dates instead of appending them
        ' again.
        cmbDate.Items.Clear()

        While dataReader.Read
            dateCoverter1 = dataReader("date")
            cmbDate.Items.Add(dateCoverter1)

        End While

        dataReader.Close()
        connection.Close()
    End Sub

    Private Sub showDate()
        Dim connection As New SqlCeConnection("Data Source=\My Documents\pww_cardio_dbase.sdf")
        connection.Open()

        Dim query_string As String
        query_string = "SELECT words FROM aerobic_notes WHERE "
        query_string = query_string + "(date = @date"
        query_string = query_string + ") "

        Dim command As New SqlCeCommand(query_string, connection)
        ' Notes are matched on the combo text passed as a parameter value.
        command.Parameters.AddWithValue("@date", cmbDate.Text)

        Dim dataReader As SqlCeDataReader = command.ExecuteReader

        ' The combo text is converted using the current culture. Text that does not parse as a
        ' date raises an exception here.
        longDate = cmbDate.Text   ' This holds the misformatted date from cmbDate
        TextBox1.Text = longDate.ToLongDateString

        ' Every note for the date is shown in TextBox2, one per line. When it has none, the box
        ' is left empty.
        TextBox2.Text = ""
        While dataReader.Read

            Dim textConverter As String
            textConverter = dataReader("words")
            If TextBox2.Text.Length > 0 Then TextBox2.Text = TextBox2.Text + Environment.NewLine
            TextBox2.Text = TextBox2.Text + textConverter

        End While

        dataReader.Close()
        connection.Close()

    End Sub

#End Region

#Region "Reloading Routine "

    Private Sub cmbDate_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDate.SelectedIndexChanged

        If cmbDate.SelectedIndex = -1 Then
            TextBox2.Text = " "
            TextBox1.Text = " "
        Else
            showDate()
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        LoadDate()
    End Sub

#End Region

End Class
