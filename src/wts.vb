' On load, the form makes sure a SQL Server CE database file exists under \My Documents. If the
' file is missing, it creates the file, builds the Workout_ppc table and seeds it with sample
' workout rows. If the file is present, it does nothing. The menu item and buttons each open
' another form through a shared reference held on formTracker. The buttons create their form once
' and show that same instance on later clicks, while the menu item replaces the wizard each time.
Imports System.Data.SqlServerCe

Public Class wts

    Private longDate As DateTime
    Private dateCoverter1 As String

    ''' <summary>
    ''' Setup runs on every load, but CreateDatabase returns at once when the file already exists,
    ''' so only the first run on a device does any work.
    ''' </summary>
    Private Sub wts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.CreateDatabase()

    End Sub
    Private Sub CreateDatabase()
        ' Only the file's presence decides whether setup runs, so an existing file is left as it
        ' is, table and rows included.
        If Not System.IO.File.Exists("\My Documents\pww_dbase.sdf") Then
            ' SqlCeEngine.CreateDatabase makes an empty database at this path, and the connection
            ' below must point at the same file so the table is created in it.
            Dim ed As New SqlServerCe.SqlCeEngine("data source=\My Documents\pww_dbase.sdf")
            ed.CreateDatabase()

            'Creates an instance of dbase
            Dim dbase As New SqlServerCe.SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
            Dim sqlCommand As String
            Dim interact As SqlCeCommand

            'opens the dbase
            dbase.Open()

            'creates journal logs table
            sqlCommand = "CREATE TABLE Workout_ppc " _
              & "(exercise_id int IDENTITY(0,1) Primary Key NOT NULL," _
              & "user_name nchar(30)," _
              & "date datetime," _
              & "exercise nchar(35)," _
              & "set_number int," _
              & "weight int," _
              & "reps int," _
              & "comment nchar(255))"
            ' IDENTITY(0,1) numbers rows from 0 in steps of 1, so the first seeded row gets
            ' exercise_id 0 and the fifteenth gets 14; comment is never set by the inserts, so it
            ' stays null in every seeded row.
            interact = New SqlServerCe.SqlCeCommand(sqlCommand, dbase)
            interact.CommandType = CommandType.Text
            interact.ExecuteNonQuery()

            'adds a row to table
            sqlCommand = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " _
              & "Values ('xxx','2005-08-15 00:00:00','Barbell Press','1','250','15')"
            ' One command object is reused for every insert, and only CommandText changes, so each
            ' insert keeps the open connection and the Text command type set above.
            interact.CommandText = sqlCommand
            interact.ExecuteNonQuery()

            'adds a row to table
            sqlCommand = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " _
              & "Values ('xxx','2004-01-15 00:00:00','Upright Rows','1','255','11')"
            interact.CommandText = sqlCommand
            interact.ExecuteNonQuery()

            ' This row and the next two are identical, and only exercise_id is a key, so the table
            ' keeps them as three separate rows.
            sqlCommand = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " _
              & "Values ('xxx','2005-06-23 00:00:00','Floor Crunches','1','2250','8')"
            interact.CommandText = sqlCommand
            interact.ExecuteNonQuery()

            sqlCommand = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " _
              & "Values ('xxx','2005-06-23 00:00:00','Floor Crunches','1','2250','8')"
            interact.CommandText = sqlCommand
            interact.ExecuteNonQuery()

            sqlCommand = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " _
              & "Values ('xxx','2005-06-23 00:00:00','Floor Crunches','1','2250','8')"
            interact.CommandText = sqlCommand
            interact.ExecuteNonQuery()

            sqlCommand = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " _
              & "Values ('xxx','2006-06-23 00:00:00','Floor Crunches','1','2250','8')"
            interact.CommandText = sqlCommand
            interact.ExecuteNonQuery()

            sqlCommand = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " _
              & "Values ('xxx','2005-03-24 00:00:00','Floor Crunches','1','2250','8')"
            interact.CommandText = sqlCommand
            interact.ExecuteNonQuery()

            sqlCommand = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " _
              & "Values ('xxx','2005-08-28 00:00:00','Floor Crunches','1','2250','8')"
            interact.CommandText = sqlCommand
            interact.ExecuteNonQuery()

            sqlCommand = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " _
              & "Values ('xxx','2003-07-23 00:00:00','Floor Crunches','2','2250','8')"
            interact.CommandText = sqlCommand
            interact.ExecuteNonQuery()

            ' These two rows share user, date and exercise and differ only in set_number, 1 and
            ' then 2, which is how several sets of one exercise on one day are stored.
            sqlCommand = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " _
              & "Values ('xxx','2001-06-23 00:00:00','Floor Crunches','1','2250','8')"
            interact.CommandText = sqlCommand
            interact.ExecuteNonQuery()

            sqlCommand = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " _
              & "Values ('xxx','2001-06-23 00:00:00','Floor Crunches','2','2250','8')"
            interact.CommandText = sqlCommand
            interact.ExecuteNonQuery()

            sqlCommand = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " _
              & "Values ('xxx','2005-08-21 00:00:00','Floor Crunches','1','2250','8')"
            interact.CommandText = sqlCommand
            interact.ExecuteNonQuery()

            ' Three sets on one date show the set pattern: set 1 is 250 for 8 reps, set 2 is 275
            ' for 6, and set 3 is 300 for 4.
            sqlCommand = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " _
              & "Values ('xxx','2005-08-21 00:00:00','Dumbbell Presses','1','250','8')"
            interact.CommandText = sqlCommand
            interact.ExecuteNonQuery()

            sqlCommand = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " _
              & "Values ('xxx','2005-08-21 00:00:00','Dumbbell Presses','2','275','6')"
            interact.CommandText = sqlCommand
            interact.ExecuteNonQuery()

            sqlCommand = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " _
              & "Values ('xxx','2005-08-21 00:00:00','Dumbbell Presses','3','300','4')"
            interact.CommandText = sqlCommand
            ' If any statement before this throws, the remaining inserts and Close are skipped,
            ' and because the file now exists the next load will not repeat setup.
            interact.ExecuteNonQuery()

            'closes dbase
            dbase.Close()

        End If
    End Sub
    ''' <summary>
    ''' Unlike the buttons, this closes any existing wizard and shows a new one, so the wizard opens
    ''' fresh on every click.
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

    ''' <summary>
    ''' The journal_dates form is created only on the first click, and later clicks call Show on the
    ''' same instance held in formTracker.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If formTracker.frmjournal_dates Is Nothing Then
            formTracker.frmjournal_dates = New journal_dates
        End If
        formTracker.frmjournal_dates.Show()

    End Sub

    ''' <summary>
    ''' Uses the same create-once, then reuse pattern for the journal_exercises form.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If formTracker.frmjournal_exercises Is Nothing Then
            formTracker.frmjournal_exercises = New journal_exercises
        End If
        formTracker.frmjournal_exercises.Show()


    End Sub

    ''' <summary>
    ''' Uses the same create-once pattern for the form that erases a single entry.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If formTracker.frmjournal_erase_entry Is Nothing Then
            formTracker.frmjournal_erase_entry = New journal_erase_entry
        End If
        formTracker.frmjournal_erase_entry.Show()
    End Sub

    ''' <summary>
    ''' Uses the same create-once pattern for the form that erases an exercise.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If formTracker.frmjournal_erase_exercise Is Nothing Then
            formTracker.frmjournal_erase_exercise = New journal_erase_exercise
        End If
        formTracker.frmjournal_erase_exercise.Show()
    End Sub

    ''' <summary>
    ''' Button6 opens the entry-editing form, created on the first click and reused after that.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If formTracker.frmjournal_edit_entries Is Nothing Then
            formTracker.frmjournal_edit_entries = New journal_edit_entries
        End If
        formTracker.frmjournal_edit_entries.Show()
    End Sub

    ''' <summary>
    ''' Button5 opens the notes view with the same create-once pattern, the last of the navigation
    ''' handlers.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If formTracker.frmjournal_viewnotes Is Nothing Then
            formTracker.frmjournal_viewnotes = New journal_viewnotes
        End If
        formTracker.frmjournal_viewnotes.Show()
    End Sub
End Class
