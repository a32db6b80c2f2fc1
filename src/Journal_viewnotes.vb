' Shows saved notes by date. On load the combo is filled with the five most recent distinct dates
' in the notes table. Picking a date shows it in long form alongside that date's note text.
' Button1 refills the combo, and the menu item opens a fresh wizard form.
Option Explicit On
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Reflection

Public Class journal_viewnotes
    Dim testdateholder As String
    Dim dateCoverter1 As String
    Dim longDate As Date
    Dim longDate2 As Date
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
        ' theCounter caps the combo at five entries, but the reader still walks every row. For
        ' example, with eight note dates the five newest are added and the other three are read
        ' and skipped.
        Dim theCounter As Integer = 0
        Dim sqlConn1 As SqlCeConnection

        sqlConn1 = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        sqlConn1.Open()

        ' Populate the combo box with the five most recent dates that have notes.
        sqlCmd = New SqlCeCommand("SELECT DISTINCT date FROM notes ORDER BY date DESC", sqlConn1)

        Dim sqlReader As SqlCeDataReader

        sqlReader = sqlCmd.ExecuteReader()
        cmbDate.Items.Clear()
        While sqlReader.Read()
            If theCounter < 5 Then
                dateCoverter1 = sqlReader("date")
                cmbDate.Items.Add(dateCoverter1)
                theCounter = theCounter + 1
            End If
        End While
        sqlReader.Close()
        sqlConn1.Close()
    End Sub
    Private Sub showDate()
        Dim sqlCmd As SqlCeCommand
        Dim sqlConn1 As SqlCeConnection
        sqlConn1 = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        sqlConn1.Open()
        Dim sqlReader As SqlCeDataReader
        Dim tempString As String
        Dim aString As String

        tempString = "SELECT words FROM notes WHERE "
        tempString = tempString & "(date = @date"
        tempString = tempString & ") "

        sqlCmd = New SqlCeCommand(tempString, sqlConn1)
        sqlCmd.Parameters.AddWithValue("@date", cmbDate.Text)
        sqlReader = sqlCmd.ExecuteReader()

        ' The long-date heading comes from converting the combo text with CDate, not from the
        ' query. It is written out with weekday and month name in the device culture.
        longDate = CDate(cmbDate.Text)
        TextBox1.Text = longDate.ToLongDateString

        ' Each notes row for the date overwrites TextBox2, so the last row read stays shown. If no
        ' row matches, the box keeps its earlier text.
        While sqlReader.Read()
            aString = sqlReader("words")
            TextBox2.Text = aString
        End While
        sqlReader.Close()
        sqlConn1.Close()

    End Sub
    Private Sub cmbDate_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDate.SelectedIndexChanged
        ' An index of -1 means nothing is selected, so both boxes are blanked to a single space
        ' instead of running a query.
        If cmbDate.SelectedIndex = -1 Then
            TextBox2.Text = " "
            TextBox1.Text = " "
            Return
        End If

        showDate()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        LoadDate()
    End Sub
End Class
