''' <summary>
''' Records three sets of chest dips, each a set number, weight and reps, in a local SQL Server
''' Compact database, and can load the most recent save back into the form. Nine textboxes, three
''' per set, are filled from picture boxes used as a keypad. A digit click appends to whichever box
''' has focus, the enter image moves focus on in a ring, and the clear image empties one box or, on
''' a second press in a row, all nine. The save handler makes sure the database file exists,
''' converts the boxes into the ex fields and inserts three rows in one transaction. Ticking the
''' checkbox runs autofill to read the newest rows back, and unticking empties the form. The fields
''' clrcounter, savecounter and checkboxcounter carry state between these event handlers, and each
''' box's text is mirrored in a matching integer field.
''' </summary>
Public Class Chest_Dips_Sheet

    ''' <summary>
    ''' No field is set here, so every counter starts at its declared 0 and the string fields start
    ''' as Nothing until a save or autofill assigns them.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region " Variables Needed for WorkOut Wizard "
    ''' <summary>
    ''' Integer mirrors of the nine textboxes, kept in step by the keypad, clear, checkbox and save
    ''' handlers. TextBox1 to TextBox3 hold set, weight and reps of the first row, TextBox4b to
    ''' TextBox6 the second row, and TextBox7b to TextBox9 the third, as the save handler maps them.
    ''' </summary>
    Dim textbox1Value As Integer
    Dim textbox2Value As Integer
    Dim textbox3Value As Integer
    Dim textbox4bValue As Integer
    Dim textbox5Value As Integer
    Dim textbox6Value As Integer
    Dim textbox7bValue As Integer
    Dim textbox8Value As Integer
    Dim textbox9Value As Integer
    ''' <summary>
    ''' 1 means the last clear press emptied a focused box, so the next clear press empties the
    ''' whole form. Any digit press, and any textbox gaining focus, sets it back to 0.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' Set to 1 when a save starts and back to 0 when the save ends or fails.
    ''' </summary>
    Dim savecounter As Integer = 0 ' used to prevent a double record save '
    Dim user_name As String
    ''' <summary>
    ''' Set from Date.Today on each save, so only the day is stored, with no time of day.
    ''' </summary>
    Dim workout_date As DateTime
    ''' <summary>
    ''' Written to the exercise column on save and used by autofill as its WHERE value, so both
    ''' places must set the same text or autofill finds none of the saved rows.
    ''' </summary>
    Dim thisexercise As String
    ''' <summary>
    ''' Values bound to the three inserts: the fields ending in 1 go to the first row, those ending
    ''' in 2 to the second, and those ending in 3 to the third.
    ''' </summary>
    Dim exSet1 As Integer
    Dim exWeight1 As Integer
    Dim exReps1 As Integer
    Dim exSet2 As Integer
    Dim exWeight2 As Integer
    Dim exReps2 As Integer
    Dim exSet3 As Integer
    Dim exWeight3 As Integer
    Dim exReps3 As Integer
    ''' <summary>
    ''' Flips between 0 and 1 on each CheckBox1 state change. At 0 the next change runs autofill,
    ''' and at 1 the next change empties the form. It counts changes rather than reading the real
    ''' CheckState.
    ''' </summary>
    Dim checkboxcounter As Integer = 0
    ''' <summary>
    ''' autofill sets these to 0 and then fills only the slots for the rows it reads, so with fewer
    ''' than three rows the first slots stay 0.
    ''' </summary>
    Dim SET1 As Integer
    Dim WEIGHT1 As Integer
    Dim REPS1 As Integer
    Dim SET2 As Integer
    Dim WEIGHT2 As Integer
    Dim REPS2 As Integer
    Dim SET3 As Integer
    Dim WEIGHT3 As Integer
    Dim REPS3 As Integer
#End Region

    ''' <summary>
    ''' Runs a message loop with a new instance of this form as its main form. The loop ends when
    ''' that form closes; hiding it with Me.Hide, as the save handler does, does not end it.
    ''' </summary>
    Public Shared Sub Main()
        System.Windows.Forms.Application.Run(New Chest_Dips_Sheet())
    End Sub 'Main

#Region " Menu Item for Return to Wizard "
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' formTracker.frmWorkoutWizard holds one shared wizard form. An existing one is closed
        ' before the reference is replaced, so a click never leaves an older wizard open alongside
        ' the new one.
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        End If
        ' Whichever branch ran, the reference now points at a freshly built wizard, which is shown
        ' without closing this sheet.
        formTracker.frmWorkoutWizard.Show()
    End Sub
#End Region

    ' set focus to the 1st textbox '
    Private Sub Chest_Dips_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The keypad handlers act only on a focused box, so focusing the first box here gives the
        ' first digit press a target.
        TextBox1.Focus()
    End Sub

#Region " Create Database - pww_dbase.sdf, Workout_ppc table - if it doesn't already exist "
    ' Creates the pww_dbase database and Workout_ppc table in the My Documents directory 
    ' if it doesn't already exist. '

    Private Sub CreateDatabase()

        ' Only the file's existence is checked. The table is created only together with a new
        ' file, and when the file already exists this method does nothing.
        If Not System.IO.File.Exists("\My Documents\pww_dbase.sdf") Then

            ' Define a SqlCeEngine object   '
            ' Create the database by constructing the connection string   '
            ' Instantiate and open a connection  '
            ' Create the table using the SqlCeCommand   '

            Const ConnectionString As String = _
            "data source=\My Documents\pww_dbase.sdf"
            ' exercise_id is IDENTITY(0,1), so ids start at 0 and grow by one for each inserted
            ' row; autofill orders on it to find the latest rows of a day. The save handler never
            ' fills comment, so that column is left NULL.
            Const TableCreate As String = _
            "CREATE TABLE Workout_ppc (exercise_id int IDENTITY(0,1) Primary Key NOT NULL,user_name nchar(30),date datetime,exercise nchar(35),set_number int,weight int,reps int,comment nchar(255))"

            ' SqlCeEngine.CreateDatabase makes the empty .sdf file at the data source path. That
            ' path must match the one checked above and the one each later connection opens.
            Dim engine As New SqlServerCe.SqlCeEngine(ConnectionString)
            engine.CreateDatabase()
            Dim cn As New SqlServerCe.SqlCeConnection( _
            "Data Source=\My Documents\pww_dbase.sdf")
            ' The table is created over an ordinary connection opened on the new file, then the
            ' connection is closed again.
            cn.Open()
            Dim cmd As SqlServerCe.SqlCeCommand = _
             New SqlServerCe.SqlCeCommand(TableCreate, cn)
            cmd.CommandType = CommandType.Text
            cmd.ExecuteNonQuery()
            cn.Close()
        End If
    End Sub

#End Region


    ' numerical keypad logic '
    ' if a textbox is in focus a mouse click on the numerical will populate the text '
    ' into the focused textbox '
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Typing a digit disarms a pending full clear, so a clear press after a digit empties only
        ' the focused box again.
        clrcounter = 0  'turn off clear form function '
        ' Only one control holds focus at a time, so at most one of the nine blocks below runs;
        ' with no box focused the press changes nothing.
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "1"
            ' Text > 10000 compares a String with an Integer, so the text is turned into a number
            ' first. Appending past 10000 restarts the box with the digit just pressed: 1000
            ' followed by 1 gives 10001, which is over the limit, so the box shows 1. The largest
            ' value kept is 10000.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If
            ' The mirror is converted from the text after the limit check, so it never exceeds
            ' 10000.
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "1"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "1"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "1"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "1"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "1"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "1"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "1"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "1"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "1"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "1"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "1"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "1"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "1"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "1"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "1"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "1"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Same steps as the 1 key but appends 2. For example 999 becomes 9992 and is kept, while 5000
    ''' becomes 50002, which is over 10000, so the box restarts at 2.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0  'turn off clear form function '
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "2"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "2"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "2"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "2"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "2"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "2"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "2"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "2"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "2"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "2"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "2"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "2"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "2"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "2"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "2"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "2"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "2"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "2"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Appends 3 to the focused box. 100 becomes 1003 and stays, while 1003 becomes 10033 and
    ''' restarts at 3.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0  'turn off clear form function '
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "3"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "3"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "3"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "3"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "3"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "3"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "3"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "3"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "3"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "3"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "3"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "3"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "3"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "3"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "3"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "3"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "3"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "3"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Appends 4 to the focused box. An empty box becomes 4 and its mirror 4; a box holding 4
    ''' becomes 44.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0  'turn off clear form function '
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "4"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "4"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "4"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "4"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "4"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "4"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "4"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "4"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "4"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "4"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "4"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "4"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "4"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "4"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "4"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "4"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "4"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "4"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Appends 5 to the focused box. 250 becomes 2505 and is kept; 2500 becomes 25005, over the
    ''' limit, so the box shows 5 alone.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0  'turn off clear form function '
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "5"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "5"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "5"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "5"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "5"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "5"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "5"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "5"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "5"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "5"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "5"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "5"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "5"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "5"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "5"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "5"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "5"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "5"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Appends 6 to the focused box. 60 becomes 606, while 6000 becomes 60006 and restarts at 6.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0  'turn off clear form function '
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "6"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "6"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "6"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "6"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "6"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "6"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "6"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "6"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "6"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "6"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "6"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "6"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "6"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "6"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "6"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "6"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "6"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "6"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Appends 7 to the focused box. 17 becomes 177; 7777 becomes 77777, over 10000, and restarts
    ''' at 7.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0  'turn off clear form function '
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "7"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "7"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "7"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "7"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "7"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "7"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "7"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "7"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "7"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "7"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "7"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "7"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "7"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "7"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "7"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "7"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "7"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "7"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Appends 8 to the focused box. 8 becomes 88; 8888 becomes 88888 and restarts at 8.
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0  'turn off clear form function '
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "8"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "8"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "8"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "8"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "8"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "8"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "8"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "8"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "8"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "8"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "8"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "8"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "8"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "8"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "8"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "8"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "8"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "8"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Appends 9 to the focused box. 99 becomes 999; 9999 becomes 99999, over the limit, and
    ''' restarts at 9.
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0  'turn off clear form function '
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "9"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "9"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "9"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "9"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "9"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "9"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "9"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "9"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "9"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "9"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "9"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "9"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "9"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "9"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "9"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "9"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "9"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "9"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Appends 0. 1000 becomes 10000, which is not over 10000 and is kept, while 10000 becomes
    ''' 100000 and the box restarts at 0. A leading 0 stays in the text: 0 then 5 shows 05, while
    ''' the mirror holds 5.
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0  'turn off clear form function '
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "0"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "0"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "0"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "0"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "0"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "0"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "0"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "0"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "0"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "0"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "0"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "0"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "0"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "0"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "0"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "0"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "0"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "0"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ' clears the text box form '
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click

        ' clear the entire form if the c button is clicked a 2nd time '
        If clrcounter = 1 Then
            ' Second clear press in a row: every box and its mirror are emptied, the counter is
            ' reset and focus goes back to the first box.
            TextBox1.Text = ""
            textbox1Value = 0
            TextBox2.Text = ""
            textbox2Value = 0
            TextBox3.Text = ""
            textbox3Value = 0
            TextBox4b.Text = ""
            textbox4bValue = 0
            TextBox5.Text = ""
            textbox5Value = 0
            TextBox6.Text = ""
            textbox6Value = 0
            TextBox7b.Text = ""
            textbox7bValue = 0
            TextBox8.Text = ""
            textbox8Value = 0
            TextBox9.Text = ""
            textbox9Value = 0
            clrcounter = 0
            ' If TextBox1 takes focus here, the per-box block below finds it focused, empties it
            ' again and sets clrcounter back to 1, so one more press clears the whole form again.
            TextBox1.Focus()
        End If

        ' otherwise clear the textbox that is in focus '
        If TextBox1.Focused = True Then
            ' First press: only the focused box is emptied, and clrcounter becomes 1 to arm the
            ' full clear for the next press. With no box focused and clrcounter at 0, the press
            ' does nothing.
            TextBox1.Text = ""
            textbox1Value = 0
            clrcounter = 1
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = ""
            textbox2Value = 0
            clrcounter = 1
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = ""
            textbox3Value = 0
            clrcounter = 1
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = ""
            textbox4bValue = 0
            clrcounter = 1
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = ""
            textbox5Value = 0
            clrcounter = 1
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = ""
            textbox6Value = 0
            clrcounter = 1
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = ""
            textbox7bValue = 0
            clrcounter = 1
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = ""
            textbox8Value = 0
            clrcounter = 1
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = ""
            textbox9Value = 0
            clrcounter = 1
        End If

    End Sub
    ' as long as a textbox is in focus clrcounter is used to track if the form is going to clear or the '
    ' individual textbox when input is entered. Clearing any textbox turns the counter on. '
    ' Setting it to 0 when a textbox get focus, turns off that clear form function '
    Private Sub TextBox1_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        ' Clearing TextBox2 and then tapping TextBox5 means the next clear press empties only
        ' TextBox5 rather than the whole form.
        clrcounter = 0
    End Sub
    Private Sub TextBox2_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus
        clrcounter = 0
    End Sub
    Private Sub TextBox3_focued(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.GotFocus
        clrcounter = 0
    End Sub
    Private Sub TextBox4b_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4b.GotFocus
        clrcounter = 0
    End Sub
    Private Sub TextBox5_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.GotFocus
        clrcounter = 0
    End Sub
    Private Sub TextBox6_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox6.GotFocus
        clrcounter = 0
    End Sub
    Private Sub TextBox7b_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox7b.GotFocus
        clrcounter = 0
    End Sub
    Private Sub TextBox8_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox8.GotFocus
        clrcounter = 0
    End Sub
    Private Sub TextBox9_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox9.GotFocus
        clrcounter = 0
    End Sub

#Region " If enter command is clicked, jump to next textbox "
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        Dim jumper As Integer = 0    ' jumper is just a variable to assist in jumping to next textbox '

        ' Once one block moves focus, the later blocks would find the newly focused box and move
        ' it again. Without jumper, a press in TextBox5 would pass through 6, 7, 8 and 9 and end
        ' on TextBox1. jumper limits each press to one move.
        If TextBox1.Focused = True And jumper = 0 Then
            TextBox2.Focus()
            jumper = 1
        End If
        If TextBox2.Focused = True And jumper = 0 Then
            TextBox3.Focus()
            jumper = 1
        End If
        If TextBox3.Focused = True And jumper = 0 Then
            TextBox4b.Focus()
            jumper = 1
        End If
        If TextBox4b.Focused = True And jumper = 0 Then
            TextBox5.Focus()
            jumper = 1
        End If
        If TextBox5.Focused = True And jumper = 0 Then
            TextBox6.Focus()
            jumper = 1
        End If
        If TextBox6.Focused = True And jumper = 0 Then
            TextBox7b.Focus()
            jumper = 1
        End If
        If TextBox7b.Focused = True And jumper = 0 Then
            TextBox8.Focus()
            jumper = 1
        End If
        If TextBox8.Focused = True And jumper = 0 Then
            TextBox9.Focus()
            jumper = 1
        End If
        ' TextBox9 wraps to TextBox1, so repeated enter presses cycle through all nine boxes in
        ' row order.
        If TextBox9.Focused = True And jumper = 0 Then
            TextBox1.Focus()
            jumper = 1
        End If

    End Sub
#End Region

    ' if save button is clicked this sub is called for all exercise worksheets '
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click

        ' Called on every save so the file and table exist before the inserts below. Once the file
        ' exists it returns without doing anything.
        CreateDatabase()
        If savecounter = 0 Then     'control to only save record once per click '
            ' Raised before any work and lowered at the end or after a failed save. The message
            ' boxes below wait for the user, and while savecounter is 1 any further run of this
            ' handler skips the whole save.
            savecounter = 1
            ' An empty box is written as 0 because an empty string does not convert to Integer
            ' below. The 0 also appears in the box, and an unused set is stored as a 0, 0, 0 row.
            If TextBox1.Text = "" Then
                TextBox1.Text = 0
            End If
            If TextBox2.Text = "" Then
                TextBox2.Text = 0
            End If
            If TextBox3.Text = "" Then
                TextBox3.Text = 0
            End If
            If TextBox4b.Text = "" Then
                TextBox4b.Text = 0
            End If
            If TextBox5.Text = "" Then
                TextBox5.Text = 0
            End If
            If TextBox6.Text = "" Then
                TextBox6.Text = 0
            End If
            If TextBox7b.Text = "" Then
                TextBox7b.Text = 0
            End If
            If TextBox8.Text = "" Then
                TextBox8.Text = 0
            End If
            If TextBox9.Text = "" Then
                TextBox9.Text = 0
            End If

            ' setting the textbox values to integer variable for processings '
            textbox1Value = TextBox1.Text
            textbox2Value = TextBox2.Text
            textbox3Value = TextBox3.Text
            textbox4bValue = TextBox4b.Text
            textbox5Value = TextBox5.Text
            textbox6Value = TextBox6.Text
            textbox7bValue = TextBox7b.Text
            textbox8Value = TextBox8.Text
            textbox9Value = TextBox9.Text


            ' Row mapping: TextBox1, TextBox2 and TextBox3 give set, weight and reps of the first
            ' insert; TextBox4b, TextBox5 and TextBox6 the second; TextBox7b, TextBox8 and
            ' TextBox9 the third. For example 1, 50 and 12 in the first three boxes become
            ' set_number 1, weight 50 and reps 12 of the first row.
            exSet1 = textbox1Value
            exWeight1 = textbox2Value
            exReps1 = textbox3Value
            exSet2 = textbox4bValue
            exWeight2 = textbox5Value
            exReps2 = textbox6Value
            exSet3 = textbox7bValue
            exWeight3 = textbox8Value
            exReps3 = textbox9Value


            exSet1 = textbox1Value
            exWeight1 = textbox2Value
            exReps1 = textbox3Value
            exSet2 = textbox4bValue
            exWeight2 = textbox5Value
            exReps2 = textbox6Value
            exSet3 = textbox7bValue
            exWeight3 = textbox8Value
            exReps3 = textbox9Value

            ' Date.Today has no time part, so all three rows and every save on the same day share
            ' one date value. autofill tells those saves apart by exercise_id.
            workout_date = Date.Today

            Dim r As MsgBoxResult
            Dim conn As SqlServerCe.SqlCeConnection
            Dim saveDate As DateTime = workout_date

            ' Every save stores this same user_name. The exercise text is fixed for this sheet,
            ' and autofill filters on it alone.
            user_name = "xxx"
            thisexercise = "Chest Dips"

            ' tx starts as Nothing so the Catch block rolls back only a transaction that was
            ' actually begun.
            conn = Nothing
            Dim tx As SqlServerCe.SqlCeTransaction = Nothing

            Try
                conn = New SqlServerCe.SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
                ' All three inserts run on one connection, opened once before the first insert, in
                ' one transaction, so if a later insert fails none of the rows are kept.
                Dim cmd As SqlServerCe.SqlCeCommand = conn.CreateCommand
                Dim cmd2 As SqlServerCe.SqlCeCommand = conn.CreateCommand
                Dim cmd3 As SqlServerCe.SqlCeCommand = conn.CreateCommand

                ' The ? markers are positional, so the parameters must be added in the same order
                ' as the column list: user_name, date, exercise, set_number, weight, reps. The
                ' NChar sizes 30 and 35 match the widths of the table's columns.
                cmd.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " & _
                "Values (?,?,?,?,?,?)"
                cmd.Parameters.Add(New SqlServerCe.SqlCeParameter("user_name", _
                    SqlDbType.NChar, 30))
                cmd.Parameters.Add(New SqlServerCe.SqlCeParameter("date", _
                    SqlDbType.DateTime))
                cmd.Parameters.Add(New SqlServerCe.SqlCeParameter("exercise", _
                    SqlDbType.NChar, 35))
                cmd.Parameters.Add(New SqlServerCe.SqlCeParameter("set_number", _
                    SqlDbType.Int))
                cmd.Parameters.Add(New SqlServerCe.SqlCeParameter("weight", _
                    SqlDbType.Int))
                cmd.Parameters.Add(New SqlServerCe.SqlCeParameter("reps", _
                    SqlDbType.Int))

                ' Values are bound before the connection opens. The first row carries exSet1,
                ' exWeight1 and exReps1 with the shared name, date and exercise.
                cmd.Parameters("user_name").Value = user_name
                cmd.Parameters("date").Value = workout_date
                cmd.Parameters("exercise").Value = thisexercise
                cmd.Parameters("set_number").Value = exSet1
                cmd.Parameters("weight").Value = exWeight1
                cmd.Parameters("reps").Value = exReps1

                ' A transaction can begin only on an open connection, and each command is given tx
                ' before it runs, so every insert takes part in it.
                conn.Open()
                tx = conn.BeginTransaction()
                cmd.Transaction = tx
                cmd2.Transaction = tx
                cmd3.Transaction = tx

                ' The first row gets the lowest exercise_id of the three. Its set is the last of
                ' the three that autofill reads.
                cmd.ExecuteNonQuery()

                ' cmd2 repeats the same statement and parameter list for the second row, with
                ' exSet2, exWeight2 and exReps2. It is built only after the first insert has run.
                cmd2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " & _
              "Values (?,?,?,?,?,?)"
                cmd2.Parameters.Add(New SqlServerCe.SqlCeParameter("user_name", _
                    SqlDbType.NChar, 30))
                cmd2.Parameters.Add(New SqlServerCe.SqlCeParameter("date", _
                    SqlDbType.DateTime))
                cmd2.Parameters.Add(New SqlServerCe.SqlCeParameter("exercise", _
                    SqlDbType.NChar, 35))
                cmd2.Parameters.Add(New SqlServerCe.SqlCeParameter("set_number", _
                    SqlDbType.Int))
                cmd2.Parameters.Add(New SqlServerCe.SqlCeParameter("weight", _
                    SqlDbType.Int))
                cmd2.Parameters.Add(New SqlServerCe.SqlCeParameter("reps", _
                    SqlDbType.Int))

                cmd2.Parameters("user_name").Value = user_name
                cmd2.Parameters("date").Value = workout_date
                cmd2.Parameters("exercise").Value = thisexercise
                cmd2.Parameters("set_number").Value = exSet2
                cmd2.Parameters("weight").Value = exWeight2
                cmd2.Parameters("reps").Value = exReps2

                cmd2.ExecuteNonQuery()

                ' The third row is built the same way with exSet3, exWeight3 and exReps3. It gets
                ' the highest id and is the first row autofill reads for this save.
                cmd3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " & _
            "Values (?,?,?,?,?,?)"
                cmd3.Parameters.Add(New SqlServerCe.SqlCeParameter("user_name", _
                    SqlDbType.NChar, 30))
                cmd3.Parameters.Add(New SqlServerCe.SqlCeParameter("date", _
                    SqlDbType.DateTime))
                cmd3.Parameters.Add(New SqlServerCe.SqlCeParameter("exercise", _
                    SqlDbType.NChar, 35))
                cmd3.Parameters.Add(New SqlServerCe.SqlCeParameter("set_number", _
                    SqlDbType.Int))
                cmd3.Parameters.Add(New SqlServerCe.SqlCeParameter("weight", _
                    SqlDbType.Int))
                cmd3.Parameters.Add(New SqlServerCe.SqlCeParameter("reps", _
                    SqlDbType.Int))

                cmd3.Parameters("user_name").Value = user_name
                cmd3.Parameters("date").Value = workout_date
                cmd3.Parameters("exercise").Value = thisexercise
                cmd3.Parameters("set_number").Value = exSet3
                cmd3.Parameters("weight").Value = exWeight3
                cmd3.Parameters("reps").Value = exReps3

                cmd3.ExecuteNonQuery()
                ' Commit makes all three rows permanent together; until here none of them is kept.
                tx.Commit()

            Catch exception As SqlServerCe.SqlCeException
                ' Only SqlCeException is caught. tx is still Nothing when the failure comes before
                ' BeginTransaction, for example in conn.Open, and then there is nothing to roll
                ' back.
                If Not tx Is Nothing Then
                    tx.Rollback()
                End If
                ' The message names the exercise and adds the engine's text. Lowering savecounter
                ' lets the next click try again, and Exit Sub skips the success prompt while the
                ' Finally block still runs.
                MsgBox("Your " & thisexercise & " sets could not be saved. " & exception.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                savecounter = 0
                Exit Sub
            Finally
                ' Runs after a success and after a caught failure. The State check skips Close
                ' when the connection never opened.
                If conn.State = ConnectionState.Open Then
                    conn.Close()
                End If
            End Try

            ' YesNo offers only Yes and No, so one of the two branches below runs, and both empty
            ' the form.
            r = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")

            ' Yes: the form is emptied for the next three sets and stays open with focus on the
            ' first box.
            If r = MsgBoxResult.Yes Then
                TextBox1.Text = ""
                textbox1Value = 0
                TextBox2.Text = ""
                textbox2Value = 0
                TextBox3.Text = ""
                textbox3Value = 0
                TextBox4b.Text = ""
                textbox4bValue = 0
                TextBox5.Text = ""
                textbox5Value = 0
                TextBox6.Text = ""
                textbox6Value = 0
                TextBox7b.Text = ""
                textbox7bValue = 0
                TextBox8.Text = ""
                textbox8Value = 0
                TextBox9.Text = ""
                textbox9Value = 0
                ' Unticking raises CheckStateChanged only if the box was ticked. Then
                ' checkboxcounter is 1, so the handler takes its clearing branch and resets the
                ' counter to 0, keeping it in step with the box for the next tick.
                CheckBox1.CheckState = CheckState.Unchecked
                TextBox1.Focus()
            End If
            ' No: the same emptying, then the form is hidden rather than closed, so its controls
            ' and fields survive and it can be shown again.
            If r = MsgBoxResult.No Then
                TextBox1.Text = ""
                textbox1Value = 0
                TextBox2.Text = ""
                textbox2Value = 0
                TextBox3.Text = ""
                textbox3Value = 0
                TextBox4b.Text = ""
                textbox4bValue = 0
                TextBox5.Text = ""
                textbox5Value = 0
                TextBox6.Text = ""
                textbox6Value = 0
                TextBox7b.Text = ""
                textbox7bValue = 0
                TextBox8.Text = ""
                textbox8Value = 0
                TextBox9.Text = ""
                textbox9Value = 0
                CheckBox1.CheckState = CheckState.Unchecked
                Me.Hide()
            End If
            ' Lowered only after the prompt is answered, so the guard covers the whole save
            ' including the dialog.
            savecounter = 0
        End If
    End Sub

#Region " Autofill Choice "

    Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged

        ' CheckState is not read; checkboxcounter decides. A tick from the start runs autofill and
        ' the untick that follows empties the boxes. A change made in code, such as the unticking
        ' in the save handler, counts as well.
        If checkboxcounter = 0 Then
            ' The counter moves only after autofill returns. If autofill throws, the counter stays
            ' 0 and the next change runs autofill again.
            autofill()
            checkboxcounter = checkboxcounter + 1
        Else
            ' The values autofill loaded are discarded here together with any edits made since,
            ' and the mirrors go back to 0.
            TextBox1.Text = ""
            textbox1Value = 0
            TextBox2.Text = ""
            textbox2Value = 0
            TextBox3.Text = ""
            textbox3Value = 0
            TextBox4b.Text = ""
            textbox4bValue = 0
            TextBox5.Text = ""
            textbox5Value = 0
            TextBox6.Text = ""
            textbox6Value = 0
            TextBox7b.Text = ""
            textbox7bValue = 0
            TextBox8.Text = ""
            textbox8Value = 0
            TextBox9.Text = ""
            textbox9Value = 0
            TextBox1.Focus()
            checkboxcounter = 0
        End If

    End Sub

    ''' <summary>
    ''' Loads the three lines of the last save for this exercise into the boxes. Two saves on the
    ''' same day with sets 1, 2, 3 come back as 3, 2, 1 of the second save, then of the first, so
    ''' the boxes get the second save.
    ''' </summary>
    Public Sub autofill()
        Dim cmd As SqlServerCe.SqlCeCommand
        Dim conn As SqlServerCe.SqlCeConnection
        Dim dataReader As SqlServerCe.SqlCeDataReader
        Dim pointer As Integer = 1
        Dim sqlText As String

        ' Must be the same text the save handler stores, since the query below matches the
        ' exercise column against it.
        thisexercise = "Chest Dips"
        ' Slots and boxes are reset first so nothing from an earlier fill or from typing survives
        ' when fewer rows come back.
        SET1 = 0
        WEIGHT1 = 0
        REPS1 = 0
        SET2 = 0
        WEIGHT2 = 0
        REPS2 = 0
        SET3 = 0
        WEIGHT3 = 0
        REPS3 = 0
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""

        ' autofill does not call CreateDatabase, so it expects the database file to be there
        ' already.
        conn = New SqlServerCe.SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        conn.Open()

        ' The 0, 0, 0 rows stored for unused sets are read too.
        sqlText = "SELECT date,set_number,weight,reps "
        sqlText += "FROM workout_ppc WHERE "
        sqlText += "(exercise = ?"
        ' Newest date first and, within one date, the highest exercise_id first, so the last row
        ' inserted on the latest day is read first.
        sqlText += ")  ORDER BY date DESC,exercise_id DESC"
        cmd = New SqlServerCe.SqlCeCommand(sqlText, conn)
        ' The exercise value is bound as a parameter with the NChar(35) type of its column.
        cmd.Parameters.Add(New SqlServerCe.SqlCeParameter("exercise", _
            SqlDbType.NChar, 35))
        cmd.Parameters("exercise").Value = thisexercise
        dataReader = cmd.ExecuteReader()
        ' Only the first three rows of the newest date fill the slots; any further rows of that
        ' date are read and ignored, and a row of an older date ends the loop.
        Dim lastDate As Date
        While dataReader.Read()
            ' pointer > 1 skips this test for the first row, because lastDate is set only while
            ' that row is handled.
            If pointer > 1 AndAlso CDate(dataReader.Item("date")) <> lastDate Then Exit While
            ' Slots are filled in reverse. If one save holds ids 3, 4 and 5 for sets 1, 2 and 3,
            ' id 5 arrives first and goes to the third slot, id 4 to the second and id 3 to the
            ' first, which restores the order the sets were entered in.
            If pointer = 3 Then
                SET1 = dataReader.Item("set_number")
                WEIGHT1 = dataReader.Item("weight")
                REPS1 = dataReader.Item("reps")
            ElseIf pointer = 2 Then
                SET2 = dataReader.Item("set_number")
                WEIGHT2 = dataReader.Item("weight")
                REPS2 = dataReader.Item("reps")
            ElseIf pointer = 1 Then
                lastDate = CDate(dataReader.Item("date"))
                SET3 = dataReader.Item("set_number")
                WEIGHT3 = dataReader.Item("weight")
                REPS3 = dataReader.Item("reps")
            End If
            ' pointer counts the rows read, including those past the third, so it stays 1 only
            ' when the query returned nothing.
            pointer = pointer + 1
        End While
        ' The reader and connection are closed before the message box and before the boxes are
        ' filled.
        dataReader.Close()
        conn.Close()

        ' The message shows only when no row was read.
        If pointer = 1 Then
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
        End If

        ' Assigning SET1 turns the number into text, and Text = 0 compares it as a number, so a
        ' stored 0 shows as an empty box. A blank box saved as 0 comes back blank, and so does
        ' every box when no row matched.
        TextBox1.Text = SET1
        If TextBox1.Text = 0 Then TextBox1.Text = ""

        TextBox2.Text = WEIGHT1
        If TextBox2.Text = 0 Then TextBox2.Text = ""

        TextBox3.Text = REPS1
        If TextBox3.Text = 0 Then TextBox3.Text = ""

        TextBox4b.Text = SET2
        If TextBox4b.Text = 0 Then TextBox4b.Text = ""

        TextBox5.Text = WEIGHT2
        If TextBox5.Text = 0 Then TextBox5.Text = ""

        TextBox6.Text = REPS2
        If TextBox6.Text = 0 Then TextBox6.Text = ""

        ' The third row's values go to TextBox7b, TextBox8 and TextBox9, matching the save
        ' handler's mapping.
        TextBox7b.Text = SET3
        If TextBox7b.Text = 0 Then TextBox7b.Text = ""

        TextBox8.Text = WEIGHT3
        If TextBox8.Text = 0 Then TextBox8.Text = ""

        ' Only the text is set; the textbox Value mirrors keep their earlier values, and the save
        ' handler reads the text again before it inserts.
        TextBox9.Text = REPS3
        If TextBox9.Text = 0 Then TextBox9.Text = ""

    End Sub

#End Region

End Class
