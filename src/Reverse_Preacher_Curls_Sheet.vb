' Runs a workout entry form for one exercise, where three lines of set number, weight and reps are
' keyed in through clickable digit images and saved as three rows in a SQL Server Compact database
' file. Digit images append to whichever of the nine text boxes has focus, the clear image empties
' one box or, when pressed twice in a row, the whole grid, and the enter image steps focus through
' the boxes in order. The save image copies the boxes into the exSet/exWeight/exReps fields,
' inserts one row per line, then clears the grid and either stays open or hides. The checkbox
' alternates between filling the grid from the newest saved date for this exercise and clearing
' it. The counters clrcounter, savecounter and checkboxcounter carry state between these handlers.
Imports System.Data.SqlServerCe

Public Class Reverse_Preacher_Curls_Sheet
    ''' <summary>
    ''' Integer mirrors of the nine boxes. By the mapping in the save handler, boxes 1, 2 and 3 hold
    ''' set, weight and reps of the first line, 4b, 5 and 6 the second, and 7b, 8 and 9 the third.
    ''' Digit and clear handlers keep them in step with the text, and save reads them again from the
    ''' text before inserting.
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
    ''' Is 1 only right after a clear press has emptied a focused box. Any digit press and any box
    ''' gaining focus set it back to 0, so only two clear presses with nothing in between reach the
    ''' full-grid wipe.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' Set to 1 while the save handler runs and back to 0 when it ends or an insert fails. A save
    ''' click that arrives while it is 1 does nothing.
    ''' </summary>
    Dim savecounter As Integer = 0

    ''' <summary>
    ''' Values written into the user_name and date columns of every row one save inserts.
    ''' </summary>
    Dim user_name As String
    Dim workout_date As Date

    ''' <summary>
    ''' Exercise name stored with each saved row and used as the only filter in autofill. Both the
    ''' save handler and autofill assign it the same literal, so rows saved here are the rows
    ''' autofill finds.
    ''' </summary>
    Dim thisexercise As String
    ''' <summary>
    ''' Values bound to the three insert commands, one set/weight/reps triple per command.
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
    ''' Alternates between 0 and 1 on each checkbox state change. At 0 the next change runs
    ''' autofill, and at 1 the next change clears the grid.
    ''' </summary>
    Dim checkboxcounter As Integer = 0

    ''' <summary>
    ''' The last save's rows as read by autofill, in slot order.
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

    ''' <summary>
    ''' Starts the message loop with a new instance of this form. The loop runs until that form is
    ''' closed.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New Reverse_Preacher_Curls_Sheet())
    End Sub

    ''' <summary>
    ''' Keeps at most one wizard instance in formTracker.frmWorkoutWizard. An existing one is closed
    ''' and replaced by a new instance, and Show returns without waiting for the wizard.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If (formTracker.frmWorkoutWizard Is Nothing) Then
            formTracker.frmWorkoutWizard = New WorkoutWizard

        Else
            formTracker.frmWorkoutWizard.Close()

            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub

    ''' <summary>
    ''' Puts focus in the first box so that digit presses land there until the user moves on.
    ''' </summary>
    Private Sub Reverse_Preacher_Curls_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' The handlers for the 1 to 9 and 0 images share this pattern. The digit is appended to the
    ''' focused box, and if the new text is over 10000 the box restarts with just that digit, so a
    ''' box never holds more than 10000. For example, "1000" plus 1 gives "10001", which is over
    ''' 10000, so the box becomes "1". The integer field is then refreshed from the text, and
    ''' clrcounter is reset so that a later clear press empties only one box.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        clrcounter = 0
        ' Each box is tested in its own If. Focus sits in at most one box, so at most one branch
        ' changes anything, and when no box has focus the press is ignored.
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "1"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "1"
            End If
            ' Done after the range check, so the field always matches what the box finally shows.
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "1"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "1"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "1"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "1"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "1"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "1"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "1"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "1"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "1"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "1"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "1"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "1"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "1"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "1"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "1"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "1"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Same as the 1 image but appends 2. For example, "5000" becomes "50002", which is over 10000,
    ''' so the box restarts at "2". "500" becomes "5002" and is kept.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "2"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "2"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "2"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "2"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "2"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "2"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "2"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "2"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "2"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "2"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "2"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "2"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "2"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "2"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "2"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "2"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "2"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "2"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Appends 3. For example, "999" becomes "9993" and is kept, while "9999" becomes "99993" and
    ''' the box restarts at "3".
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "3"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "3"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "3"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "3"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "3"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "3"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "3"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "3"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "3"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "3"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "3"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "3"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "3"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "3"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "3"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "3"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "3"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "3"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Appends 4. For example, "1000" becomes "10004", which is over 10000, so the box restarts at
    ''' "4". "100" becomes "1004" and is kept.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "4"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "4"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "4"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "4"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "4"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "4"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "4"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "4"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "4"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "4"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "4"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "4"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "4"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "4"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "4"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "4"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "4"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "4"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Appends 5. For example, "25" becomes "255". A box already at four digits above "1000"
    ''' overflows the limit and restarts at "5".
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "5"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "5"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "5"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "5"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "5"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "5"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "5"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "5"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "5"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "5"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "5"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "5"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "5"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "5"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "5"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "5"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "5"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "5"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Appends 6. For example, "2000" becomes "20006" and restarts at "6", while "200" becomes
    ''' "2006".
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "6"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "6"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "6"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "6"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "6"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "6"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "6"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "6"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "6"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "6"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "6"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "6"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "6"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "6"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "6"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "6"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "6"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "6"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Appends 7. For example, "10" becomes "107". Any four-digit box of "1000" or more overflows
    ''' and restarts at "7".
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "7"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "7"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "7"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "7"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "7"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "7"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "7"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "7"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "7"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "7"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "7"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "7"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "7"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "7"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "7"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "7"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "7"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "7"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Appends 8. For example, "45" becomes "458", and "4500" becomes "45008", which restarts at
    ''' "8".
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "8"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "8"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "8"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "8"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "8"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "8"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "8"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "8"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "8"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "8"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "8"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "8"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "8"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "8"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "8"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "8"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "8"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "8"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Appends 9. For example, "1" becomes "19", and "1999" becomes "19999", which restarts at "9".
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "9"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "9"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "9"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "9"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "9"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "9"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "9"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "9"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "9"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "9"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "9"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "9"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "9"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "9"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "9"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "9"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "9"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "9"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Appends 0, and here the limit is exactly reachable. "1000" becomes "10000", which is not
    ''' over 10000 and is kept. "1001" becomes "10010", so the box restarts at "0", and the field
    ''' becomes 0.
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "0"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "0"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "0"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "0"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "0"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "0"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "0"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "0"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "0"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "0"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "0"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "0"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "0"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "0"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "0"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "0"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "0"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "0"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Two-step clear. The first press empties only the focused box and sets clrcounter to 1. A
    ''' second press before any digit press or focus change takes the branch below, which wipes all
    ''' nine boxes and their fields.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        ' Full wipe. Focus goes back to the first box so the user can start again at line one.
        If clrcounter = 1 Then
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
            ' If TextBox1 reports focus right after this call, the per-box check below runs for it
            ' too. That check sets clrcounter back to 1, so a further clear press wipes the grid
            ' again.
            TextBox1.Focus()
        End If
        ' Single-box clear. It arms clrcounter so that the next press, if nothing comes between,
        ' wipes the whole grid.
        If TextBox1.Focused = True Then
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
    ''' <summary>
    ''' This handler and the eight below it make any focus change cancel a pending full wipe, so a
    ''' clear press in a new box empties only that box.
    ''' </summary>
    Private Sub TextBox1_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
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

    ''' <summary>
    ''' Moves focus to the next box in the order 1, 2, 3, 4b, 5, 6, 7b, 8, 9, and wraps from 9 back
    ''' to 1. When no box has focus nothing moves.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' Needed because each Focus call changes which box reports Focused before the later If
        ' statements run. Without it, a press in box 1 would move to 2, then 3, and so on down the
        ' chain. With focus in box 3, focus goes to 4b, enterCounter becomes 1 and every later
        ' test fails.
        Dim enterCounter As Integer = 0

        If TextBox1.Focused = True And enterCounter = 0 Then
            TextBox2.Focus()
            enterCounter = 1
        End If
        If TextBox2.Focused = True And enterCounter = 0 Then
            TextBox3.Focus()
            enterCounter = 1
        End If
        If TextBox3.Focused = True And enterCounter = 0 Then
            TextBox4b.Focus()
            enterCounter = 1
        End If
        If TextBox4b.Focused = True And enterCounter = 0 Then
            TextBox5.Focus()
            enterCounter = 1
        End If
        If TextBox5.Focused = True And enterCounter = 0 Then
            TextBox6.Focus()
            enterCounter = 1
        End If
        If TextBox6.Focused = True And enterCounter = 0 Then
            TextBox7b.Focus()
            enterCounter = 1
        End If
        If TextBox7b.Focused = True And enterCounter = 0 Then
            TextBox8.Focus()
            enterCounter = 1
        End If
        If TextBox8.Focused = True And enterCounter = 0 Then
            TextBox9.Focus()
            enterCounter = 1
        End If
        If TextBox9.Focused = True And enterCounter = 0 Then
            TextBox1.Focus()
            enterCounter = 1
        End If
    End Sub

    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        ' Guard against running the save body again while one save is in progress.
        If savecounter = 0 Then
            savecounter = 1
            ' Empty boxes become "0" so the Integer assignments below have text to convert. An
            ' unfilled line is therefore stored as a row of zeros.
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
            ' Re-reads every field from the final text with an implicit String-to-Integer
            ' conversion. Values typed or autofilled into the boxes therefore count even if the
            ' digit handlers did not set the field.
            textbox1Value = TextBox1.Text
            textbox2Value = TextBox2.Text
            textbox3Value = TextBox3.Text
            textbox4bValue = TextBox4b.Text
            textbox5Value = TextBox5.Text
            textbox6Value = TextBox6.Text
            textbox7bValue = TextBox7b.Text
            textbox8Value = TextBox8.Text
            textbox9Value = TextBox9.Text

            ' Box-to-column mapping: each group of three boxes becomes set_number, weight and reps
            ' of one inserted row, in line order.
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

            ' Date.Today has no time part, so every save made on one day carries the same date,
            ' and autofill orders those rows only by exercise_id.
            workout_date = Date.Today
            ' Every row this form saves gets the same fixed user name. autofill does not filter on
            ' it.
            user_name = "xxx"
            thisexercise = "Reverse Preacher Curls"

            ' Declared outside the Try so that the Finally block can reach it to close it.
            Dim cnSdfDataSource As SqlCeConnection = Nothing

            Try
                ' Same database file that autofill reads.
                cnSdfDataSource = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")

                ' One command per grid line, all on this connection. Each command gets its own
                ' parameter collection below.
                Dim insertCmd1 As SqlCeCommand = cnSdfDataSource.CreateCommand
                Dim insertCmd2 As SqlCeCommand = cnSdfDataSource.CreateCommand
                Dim insertCmd3 As SqlCeCommand = cnSdfDataSource.CreateCommand

                ' The ? markers are positional, so the order of the Parameters.Add calls must
                ' match the column list, not the parameter names.
                insertCmd1.CommandText = _
                "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                ' Declare the parameters to be used in the query.
                insertCmd1.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                ' user_name is sent as NChar(30) and exercise as NChar(35). The exercise literal
                ' is 22 characters and fits within 35.
                insertCmd1.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                insertCmd1.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                insertCmd1.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                insertCmd1.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                insertCmd1.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                ' Values are looked up by the names given in Add. Their position in the collection
                ' is what binds them to the markers.
                insertCmd1.Parameters("user_name").Value = user_name
                insertCmd1.Parameters("date").Value = workout_date
                insertCmd1.Parameters("exercise").Value = thisexercise
                insertCmd1.Parameters("set_number").Value = exSet1
                insertCmd1.Parameters("weight").Value = exWeight1
                insertCmd1.Parameters("reps").Value = exReps1

                ' Opened once, after the first command is prepared. All three inserts then run on
                ' the open connection in line order.
                cnSdfDataSource.Open()
                ' A SqlCeException from any insert skips the inserts after it. Rows already
                ' inserted stay in the table, and the grid is kept so the user can try again.
                insertCmd1.ExecuteNonQuery()


                ' Second line: same statement and parameter layout as the first, bound to exSet2,
                ' exWeight2 and exReps2.
                insertCmd2.CommandText = _
                "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                ' Declare the parameters to be used in the query.
                insertCmd2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                insertCmd2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                insertCmd2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                insertCmd2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                insertCmd2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                insertCmd2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                insertCmd2.Parameters("user_name").Value = user_name
                insertCmd2.Parameters("date").Value = workout_date
                insertCmd2.Parameters("exercise").Value = thisexercise
                insertCmd2.Parameters("set_number").Value = exSet2
                insertCmd2.Parameters("weight").Value = exWeight2
                insertCmd2.Parameters("reps").Value = exReps2

                insertCmd2.ExecuteNonQuery()

                ' Third line: bound to exSet3, exWeight3 and exReps3. It is inserted last, so it
                ' gets the highest exercise_id of this save.
                insertCmd3.CommandText = _
                "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                ' Declare the parameters to be used in the query.
                insertCmd3.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                insertCmd3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                insertCmd3.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                insertCmd3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                insertCmd3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                insertCmd3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                insertCmd3.Parameters("user_name").Value = user_name
                insertCmd3.Parameters("date").Value = workout_date
                insertCmd3.Parameters("exercise").Value = thisexercise
                insertCmd3.Parameters("set_number").Value = exSet3
                insertCmd3.Parameters("weight").Value = exWeight3
                insertCmd3.Parameters("reps").Value = exReps3

                insertCmd3.ExecuteNonQuery()

            Catch ex As SqlCeException
                ' Resets savecounter so that Save can be pressed again. Exit Sub still runs the
                ' Finally block, so the connection is closed before returning.
                MsgBox("Your " + thisexercise + " sets could not be saved. " + ex.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                savecounter = 0
                Exit Sub
            Finally

                ' The State test is there because Open may not have run or succeeded, leaving the
                ' connection closed.
                If cnSdfDataSource.State = ConnectionState.Open Then
                    cnSdfDataSource.Close()
                End If
            End Try

            ' Reached only when all three inserts succeed. Both answers clear the grid and the
            ' checkbox; Yes keeps the form open with focus in box 1, and No hides it.
            Dim result As MsgBoxResult = MsgBox("Your " + thisexercise + " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")
            If result = MsgBoxResult.Yes Then
                'User chose Yes.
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
                ' If the box was checked, this raises CheckStateChanged. With checkboxcounter at
                ' 1, that handler takes its clear branch and sets the counter to 0, keeping
                ' counter and box in step. If the box was already unchecked, no event fires and
                ' the counter stays 0.
                CheckBox1.CheckState = CheckState.Unchecked
                TextBox1.Focus()

            End If
            If result = MsgBoxResult.No Then
                'User chose No.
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
                ' Hide keeps the instance and its fields. A later Show returns to an empty grid
                ' with the checkbox unchecked.
                Me.Hide()
            End If
            ' Reset after the dialog has been answered, so the next save click runs again.
            savecounter = 0
        End If
    End Sub

    ''' <summary>
    ''' Reacts to any change of state, not to the Checked value, and relies on the changes
    ''' alternating. Checking runs autofill and sets the counter to 1, and the next change clears
    ''' the grid and sets it back to 0.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged

        If checkboxcounter = 0 Then
            autofill()
            checkboxcounter = checkboxcounter + 1
        Else
            ' Clear branch: empties text and fields alike, unlike autofill, which sets only the
            ' text.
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
    ''' Fills the grid with the three lines of the last save found for this exercise. Only
    ''' the box text is set; the textboxNValue fields keep their old values.
    ''' </summary>
    Sub autofill()
        ' Rows read so far plus one. It picks the slot for each row and, if it is still 1 after
        ' the loop, shows that nothing was found.
        Dim counter As Integer = 1
        ' Date of the first row returned, which is the newest date. Later rows are compared
        ' against it.
        Dim lastDate As Date
        thisexercise = "Reverse Preacher Curls"
        ' Slots start at zero so that values from an earlier autofill cannot remain when fewer
        ' than three rows come back.
        SET1 = 0 : WEIGHT1 = 0 : REPS1 = 0
        SET2 = 0 : WEIGHT2 = 0 : REPS2 = 0
        SET3 = 0 : WEIGHT3 = 0 : REPS3 = 0

        ' Boxes are blanked first. The final fill below sets all of them again, but this clears
        ' the old text even before the query runs.
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""

        Dim cn As SqlCeConnection
        Dim cmd As SqlCeCommand
        Dim sql As String
        Dim dtr As SqlCeDataReader

        ' Same database file the save handler writes to. It is opened here only for the duration
        ' of the read.
        cn = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        cn.Open()

        ' Newest date first, then newest row first. Rows saved as zeros for empty lines are read
        ' too. Example: saving only the first row stores (1,w,r), (0,0,0) and (0,0,0); the lookup
        ' returns them last first. user_name is not part of the filter.
        sql = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        sql = sql & "(exercise = ?"
        sql = sql & ")  ORDER BY date DESC,exercise_id DESC"
        ' The exercise name is bound as a parameter, with the same NChar(35) type the save handler
        ' uses for that column.
        cmd = New SqlCeCommand(sql, cn)
        cmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        cmd.Parameters("exercise").Value = thisexercise
        dtr = cmd.ExecuteReader()

        ' Only the first three rows are kept, the first in the third slot. Reading stops at the
        ' first row of an older date, so a newest date with fewer than three rows leaves the
        ' remaining slots at zero.
        While dtr.Read()
            ' The first row fixes the date. Every later row is compared against it.
            If counter = 1 Then lastDate = dtr("date")
            If dtr("date") <> lastDate Then Exit While
            ' Rows arrive newest first, so the last row inserted fills slot 3 and the first fills
            ' slot 1, which restores the grid in the order it was saved. With two saves on one
            ' day, ids 1 to 6 arrive as 6, 5, 4, ...; 6 goes to slot 3, 5 to slot 2 and 4 to slot
            ' 1, and the remaining rows are read and ignored.
            If counter = 3 Then
                SET1 = dtr("set_number")
                WEIGHT1 = dtr("weight")
                REPS1 = dtr("reps")
            ElseIf counter = 2 Then
                SET2 = dtr("set_number")
                WEIGHT2 = dtr("weight")
                REPS2 = dtr("reps")
            ElseIf counter = 1 Then
                SET3 = dtr("set_number")
                WEIGHT3 = dtr("weight")
                REPS3 = dtr("reps")
            End If
            ' Still incremented past 3, so rows beyond the third match no branch, and the loop
            ' runs until the date changes or the rows run out.
            counter = counter + 1
        End While
        ' Reader closed before its connection.
        dtr.Close()
        cn.Close()

        ' counter is still 1 when no rows were found; the boxes are still filled below and end up
        ' blank.
        If counter = 1 Then
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
        End If

        ' The Integer is converted to its decimal text. A zero is shown as a blank box, so a line
        ' saved as zeros looks unfilled. For example, a saved (0,0,0) line gives three empty
        ' boxes, and a real weight of 0 also appears blank.
        TextBox1.Text = SET1
        If CDbl(TextBox1.Text) = 0 Then
            TextBox1.Text = ""
        End If
        TextBox2.Text = WEIGHT1
        If CDbl(TextBox2.Text) = 0 Then
            TextBox2.Text = ""
        End If
        TextBox3.Text = REPS1
        If CDbl(TextBox3.Text) = 0 Then
            TextBox3.Text = ""
        End If
        TextBox4b.Text = SET2
        If CDbl(TextBox4b.Text) = 0 Then
            TextBox4b.Text = ""
        End If
        TextBox5.Text = WEIGHT2
        If CDbl(TextBox5.Text) = 0 Then
            TextBox5.Text = ""
        End If
        TextBox6.Text = REPS2
        If CDbl(TextBox6.Text) = 0 Then
            TextBox6.Text = ""
        End If
        TextBox7b.Text = SET3
        If CDbl(TextBox7b.Text) = 0 Then
            TextBox7b.Text = ""
        End If
        TextBox8.Text = WEIGHT3
        If CDbl(TextBox8.Text) = 0 Then
            TextBox8.Text = ""
        End If
        TextBox9.Text = REPS3
        If CDbl(TextBox9.Text) = 0 Then
            TextBox9.Text = ""
        End If
    End Sub
End Class
