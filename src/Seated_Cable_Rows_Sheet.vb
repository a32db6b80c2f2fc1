' Runs a numeric entry sheet for three lines of set number, weight and reps for one exercise, and
' saves them to a local SQL Server Compact table. Input comes from on-screen digit pictures rather
' than a keyboard: each digit picture appends its digit to whichever of the nine boxes has focus,
' a next picture moves focus through the boxes in a fixed cycle, and a clear picture empties the
' focused box or, when pressed twice in a row, all of them. The save picture writes each line as
' one row, then either clears the sheet for more sets or hides the form. The check box alternately
' loads the newest saved lines for this exercise into the boxes and empties them. Counter fields
' carry state between handlers, and each handler resets the ones it depends on.
Imports System.Data.Sql
Imports System.Data.SqlTypes
Imports System.Data.SqlServerCe

''' <summary>
''' The nine boxes form three lines: TextBox1 to TextBox3, TextBox4b to TextBox6, and TextBox7b to
''' TextBox9. Each line holds set number, weight and reps in that order, and save and autofill both
''' rely on this layout.
''' </summary>
Public Class Seated_Cable_Rows_Sheet
    ''' <summary>
    ''' Integer copies of the nine box texts, converted implicitly from the text on each digit press
    ''' and again on save, and reset to 0 whenever a box is cleared.
    ''' </summary>
    Dim textbox1Value, textbox2Value, textbox3Value, textbox4bValue, textbox5Value, textbox6Value, textbox7bValue, textbox8Value, textbox9Value As Int32
    ''' <summary>
    ''' Set to 1 after the clear picture has emptied a single box, with no digit press or focus
    ''' change since. While it is 1, the next clear press empties all nine boxes.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' Set to 1 while a save runs, so further clicks on the save picture do nothing. It returns to
    ''' 0 after a failed insert or after the follow-up question is answered.
    ''' </summary>
    Private savecounter As Integer = 0
    Dim user_name As String
    Dim workout_date As Date
    Dim thisexercise As String
    ''' <summary>
    ''' Values for the three insert commands, copied line by line from the integer box copies at
    ''' save time.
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
    ''' Tracks check box changes modulo two: 0 means the next change autofills, and 1 means the next
    ''' change clears the boxes.
    ''' </summary>
    Private checkboxcounter As Integer = 0
    ''' <summary>
    ''' Values that autofill reads back. They are all reset to 0 first, so any line with no matching
    ''' row ends up as empty boxes.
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
    ''' Entry point that runs this sheet as the main form, so the message loop ends when the sheet
    ''' is closed.
    ''' </summary>
    Shared Sub Main()
        ''Call New instance of the form class to show the form
        Application.Run(New Seated_Cable_Rows_Sheet())

    End Sub

    ''' <summary>
    ''' Opens the workout wizard. An existing instance is closed and replaced rather than reused, so
    ''' each click shows a newly constructed wizard held in the shared tracker.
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

    ''' <summary>
    ''' Gives TextBox1 focus on load, because the digit pictures only write into a box that reports
    ''' Focused.
    ''' </summary>
    Private Sub Seated_Cable_Rows_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Focus()

    End Sub

    ''' <summary>
    ''' Appends the digit 1 to the focused box. The handlers for the other digit pictures follow the
    ''' same pattern, each with its own digit.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

        ' Any digit press cancels a pending clear-all, so the clear picture needs two presses with
        ' no digit between them to empty every box.
        clrcounter = 0
        ' The nine tests are independent, but only one control holds focus at a time, so at most
        ' one box changes per press.
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "1"
            ' The comparison converts the text to a number. For example, a box at 1000 becomes
            ' 10001 after the append, which is over 10000, so the box restarts at just the digit
            ' pressed. Values therefore stay at 10000 or below.
            If TextBox1.Text > 10000 Then TextBox1.Text = "1"
            ' Keeps the integer copy in step with the text after the cap has been applied.
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "1"
            If TextBox2.Text > 10000 Then TextBox2.Text = "1"
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "1"
            If TextBox3.Text > 10000 Then TextBox3.Text = "1"
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "1"
            If TextBox4b.Text > 10000 Then TextBox4b.Text = "1"
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "1"
            If TextBox5.Text > 10000 Then TextBox5.Text = "1"
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "1"
            If TextBox6.Text > 10000 Then TextBox6.Text = "1"
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "1"
            If TextBox7b.Text > 10000 Then TextBox7b.Text = "1"
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "1"
            If TextBox8.Text > 10000 Then TextBox8.Text = "1"
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "1"
            If TextBox9.Text > 10000 Then TextBox9.Text = "1"
            textbox9Value = TextBox9.Text
        End If

    End Sub

    ''' <summary>
    ''' Same pattern with the digit 2. For example, 5000 becomes 50002, which is over the cap, so
    ''' the box restarts at 2, while 500 becomes 5002 and is kept.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click

        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "2"
            If TextBox1.Text > 10000 Then TextBox1.Text = "2"
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "2"
            If TextBox2.Text > 10000 Then TextBox2.Text = "2"
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "2"
            If TextBox3.Text > 10000 Then TextBox3.Text = "2"
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "2"
            If TextBox4b.Text > 10000 Then TextBox4b.Text = "2"
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "2"
            If TextBox5.Text > 10000 Then TextBox5.Text = "2"
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "2"
            If TextBox6.Text > 10000 Then TextBox6.Text = "2"
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "2"
            If TextBox7b.Text > 10000 Then TextBox7b.Text = "2"
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "2"
            If TextBox8.Text > 10000 Then TextBox8.Text = "2"
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "2"
            If TextBox9.Text > 10000 Then TextBox9.Text = "2"
            textbox9Value = TextBox9.Text
        End If

    End Sub

    ''' <summary>
    ''' Same pattern with the digit 3. An empty box becomes "3", and 999 becomes 9993, which is
    ''' under the cap and is kept.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click

        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "3"
            If TextBox1.Text > 10000 Then TextBox1.Text = "3"
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "3"
            If TextBox2.Text > 10000 Then TextBox2.Text = "3"
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "3"
            If TextBox3.Text > 10000 Then TextBox3.Text = "3"
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "3"
            If TextBox4b.Text > 10000 Then TextBox4b.Text = "3"
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "3"
            If TextBox5.Text > 10000 Then TextBox5.Text = "3"
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "3"
            If TextBox6.Text > 10000 Then TextBox6.Text = "3"
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "3"
            If TextBox7b.Text > 10000 Then TextBox7b.Text = "3"
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "3"
            If TextBox8.Text > 10000 Then TextBox8.Text = "3"
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "3"
            If TextBox9.Text > 10000 Then TextBox9.Text = "3"
            textbox9Value = TextBox9.Text
        End If


    End Sub

    ''' <summary>
    ''' Same pattern with the digit 4. For example, 1234 becomes 12344, which exceeds 10000, so the
    ''' box restarts at 4.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click

        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "4"
            If TextBox1.Text > 10000 Then TextBox1.Text = "4"
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "4"
            If TextBox2.Text > 10000 Then TextBox2.Text = "4"
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "4"
            If TextBox3.Text > 10000 Then TextBox3.Text = "4"
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "4"
            If TextBox4b.Text > 10000 Then TextBox4b.Text = "4"
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "4"
            If TextBox5.Text > 10000 Then TextBox5.Text = "4"
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "4"
            If TextBox6.Text > 10000 Then TextBox6.Text = "4"
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "4"
            If TextBox7b.Text > 10000 Then TextBox7b.Text = "4"
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "4"
            If TextBox8.Text > 10000 Then TextBox8.Text = "4"
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "4"
            If TextBox9.Text > 10000 Then TextBox9.Text = "4"
            textbox9Value = TextBox9.Text
        End If

    End Sub

    ''' <summary>
    ''' Same pattern with the digit 5.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click

        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "5"
            If TextBox1.Text > 10000 Then TextBox1.Text = "5"
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "5"
            If TextBox2.Text > 10000 Then TextBox2.Text = "5"
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "5"
            If TextBox3.Text > 10000 Then TextBox3.Text = "5"
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "5"
            If TextBox4b.Text > 10000 Then TextBox4b.Text = "5"
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "5"
            If TextBox5.Text > 10000 Then TextBox5.Text = "5"
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "5"
            If TextBox6.Text > 10000 Then TextBox6.Text = "5"
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "5"
            If TextBox7b.Text > 10000 Then TextBox7b.Text = "5"
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "5"
            If TextBox8.Text > 10000 Then TextBox8.Text = "5"
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "5"
            If TextBox9.Text > 10000 Then TextBox9.Text = "5"
            textbox9Value = TextBox9.Text
        End If

    End Sub

    ''' <summary>
    ''' Same pattern with the digit 6.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click

        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "6"
            If TextBox1.Text > 10000 Then TextBox1.Text = "6"
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "6"
            If TextBox2.Text > 10000 Then TextBox2.Text = "6"
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "6"
            If TextBox3.Text > 10000 Then TextBox3.Text = "6"
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "6"
            If TextBox4b.Text > 10000 Then TextBox4b.Text = "6"
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "6"
            If TextBox5.Text > 10000 Then TextBox5.Text = "6"
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "6"
            If TextBox6.Text > 10000 Then TextBox6.Text = "6"
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "6"
            If TextBox7b.Text > 10000 Then TextBox7b.Text = "6"
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "6"
            If TextBox8.Text > 10000 Then TextBox8.Text = "6"
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "6"
            If TextBox9.Text > 10000 Then TextBox9.Text = "6"
            textbox9Value = TextBox9.Text
        End If

    End Sub

    ''' <summary>
    ''' Same pattern with the digit 7.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click

        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "7"
            If TextBox1.Text > 10000 Then TextBox1.Text = "7"
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "7"
            If TextBox2.Text > 10000 Then TextBox2.Text = "7"
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "7"
            If TextBox3.Text > 10000 Then TextBox3.Text = "7"
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "7"
            If TextBox4b.Text > 10000 Then TextBox4b.Text = "7"
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "7"
            If TextBox5.Text > 10000 Then TextBox5.Text = "7"
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "7"
            If TextBox6.Text > 10000 Then TextBox6.Text = "7"
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "7"
            If TextBox7b.Text > 10000 Then TextBox7b.Text = "7"
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "7"
            If TextBox8.Text > 10000 Then TextBox8.Text = "7"
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "7"
            If TextBox9.Text > 10000 Then TextBox9.Text = "7"
            textbox9Value = TextBox9.Text
        End If

    End Sub


    ''' <summary>
    ''' Same pattern with the digit 8.
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click

        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "8"
            If TextBox1.Text > 10000 Then TextBox1.Text = "8"
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "8"
            If TextBox2.Text > 10000 Then TextBox2.Text = "8"
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "8"
            If TextBox3.Text > 10000 Then TextBox3.Text = "8"
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "8"
            If TextBox4b.Text > 10000 Then TextBox4b.Text = "8"
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "8"
            If TextBox5.Text > 10000 Then TextBox5.Text = "8"
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "8"
            If TextBox6.Text > 10000 Then TextBox6.Text = "8"
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "8"
            If TextBox7b.Text > 10000 Then TextBox7b.Text = "8"
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "8"
            If TextBox8.Text > 10000 Then TextBox8.Text = "8"
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "8"
            If TextBox9.Text > 10000 Then TextBox9.Text = "8"
            textbox9Value = TextBox9.Text
        End If


    End Sub

    ''' <summary>
    ''' Same pattern with the digit 9. For example, 9999 becomes 99999, which is over the cap, so
    ''' the box restarts at 9.
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click

        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "9"
            If TextBox1.Text > 10000 Then TextBox1.Text = "9"
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "9"
            If TextBox2.Text > 10000 Then TextBox2.Text = "9"
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "9"
            If TextBox3.Text > 10000 Then TextBox3.Text = "9"
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "9"
            If TextBox4b.Text > 10000 Then TextBox4b.Text = "9"
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "9"
            If TextBox5.Text > 10000 Then TextBox5.Text = "9"
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "9"
            If TextBox6.Text > 10000 Then TextBox6.Text = "9"
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "9"
            If TextBox7b.Text > 10000 Then TextBox7b.Text = "9"
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "9"
            If TextBox8.Text > 10000 Then TextBox8.Text = "9"
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "9"
            If TextBox9.Text > 10000 Then TextBox9.Text = "9"
            textbox9Value = TextBox9.Text
        End If

    End Sub

    ''' <summary>
    ''' Same pattern with the digit 0. Appending 0 multiplies the value by ten: 1000 becomes 10000,
    ''' which is not above the cap and is kept, while 1001 becomes 10010 and is reset to 0. An empty
    ''' box becomes "0".
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click

        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "0"
            If TextBox1.Text > 10000 Then TextBox1.Text = "0"
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "0"
            If TextBox2.Text > 10000 Then TextBox2.Text = "0"
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "0"
            If TextBox3.Text > 10000 Then TextBox3.Text = "0"
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "0"
            If TextBox4b.Text > 10000 Then TextBox4b.Text = "0"
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "0"
            If TextBox5.Text > 10000 Then TextBox5.Text = "0"
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "0"
            If TextBox6.Text > 10000 Then TextBox6.Text = "0"
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "0"
            If TextBox7b.Text > 10000 Then TextBox7b.Text = "0"
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "0"
            If TextBox8.Text > 10000 Then TextBox8.Text = "0"
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "0"
            If TextBox9.Text > 10000 Then TextBox9.Text = "0"
            textbox9Value = TextBox9.Text
        End If

    End Sub

    ''' <summary>
    ''' Clear picture. The first press empties only the focused box and sets clrcounter to 1. A
    ''' second press with nothing in between empties all nine boxes and their integer copies.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click

        ' This branch is reached only when the previous action was a single-box clear, because
        ' digit presses and focus changes both reset clrcounter to 0.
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

            ' Resetting clrcounter here comes before moving focus. Focusing TextBox1 also fires
            ' its GotFocus handler, which sets clrcounter to 0 as well.
            clrcounter = 0
            TextBox1.Focus()
        End If

        ' These per-box tests still run after a clear-all. When TextBox1 has already taken focus,
        ' it is emptied again and clrcounter goes back to 1, so a further press clears everything
        ' once more.
        If TextBox1.Focused Then
            TextBox1.Text = ""
            textbox1Value = 0
            clrcounter = 1
        End If

        If TextBox2.Focused Then
            TextBox2.Text = ""
            textbox2Value = 0
            clrcounter = 1
        End If

        If TextBox3.Focused Then
            TextBox3.Text = ""
            textbox3Value = 0
            clrcounter = 1
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = ""
            textbox4bValue = 0
            clrcounter = 1
        End If

        If TextBox5.Focused Then
            TextBox5.Text = ""
            textbox5Value = 0
            clrcounter = 1
        End If

        If TextBox6.Focused Then
            TextBox6.Text = ""
            textbox6Value = 0
            clrcounter = 1
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = ""
            textbox7bValue = 0
            clrcounter = 1
        End If

        If TextBox8.Focused Then
            TextBox8.Text = ""
            textbox8Value = 0
            clrcounter = 1
        End If

        If TextBox9.Focused Then
            TextBox9.Text = ""
            textbox9Value = 0
            clrcounter = 1
        End If


    End Sub

    ''' <summary>
    ''' Moving focus into any box cancels a pending clear-all. Two clear presses therefore only
    ''' empty everything when they follow each other without a focus change.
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

    ''' <summary>
    ''' Same reset for the last box. Every one of the nine boxes has one of these handlers, so no
    ''' focus change can leave a stale clrcounter.
    ''' </summary>
    Private Sub TextBox9_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox9.GotFocus
        clrcounter = 0
    End Sub


    ''' <summary>
    ''' Next picture: moves focus one box forward in the order 1, 2, 3, 4b, 5, 6, 7b, 8, 9, then
    ''' back to 1.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' Without this flag, moving focus to TextBox2 would make the following test true and move
        ' focus again, cascading through every box. With it, only one step is taken per press.
        Dim tabcounter As Integer = 0
        If TextBox1.Focused And tabcounter = 0 Then
            TextBox2.Focus()
            tabcounter = 1
        End If

        If TextBox2.Focused And tabcounter = 0 Then
            TextBox3.Focus()
            tabcounter = 1
        End If

        If TextBox3.Focused And tabcounter = 0 Then
            TextBox4b.Focus()
            tabcounter = 1
        End If

        If TextBox4b.Focused And tabcounter = 0 Then
            TextBox5.Focus()
            tabcounter = 1
        End If

        If TextBox5.Focused And tabcounter = 0 Then
            TextBox6.Focus()
            tabcounter = 1
        End If

        If TextBox6.Focused And tabcounter = 0 Then
            TextBox7b.Focus()
            tabcounter = 1
        End If

        If TextBox7b.Focused And tabcounter = 0 Then
            TextBox8.Focus()
            tabcounter = 1
        End If

        If TextBox8.Focused And tabcounter = 0 Then
            TextBox9.Focus()
            tabcounter = 1
        End If

        ' Wraps from the last box back to the first, which closes the cycle.
        If TextBox9.Focused And tabcounter = 0 Then
            TextBox1.Focus()
            tabcounter = 1
        End If


    End Sub


    ''' <summary>
    ''' Save picture: writes the three lines as three rows, then asks whether more sets follow and
    ''' clears the sheet either way.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click

        ' Guard against a second save starting before this one finishes its prompt or error
        ' message.
        If savecounter = 0 Then
            savecounter = 1

            ' Empty boxes are filled with 0 so the integer conversion below succeeds. Autofill
            ' later turns these zeros back into empty boxes.
            If TextBox1.Text = "" Then TextBox1.Text = 0
            If TextBox2.Text = "" Then TextBox2.Text = 0
            If TextBox3.Text = "" Then TextBox3.Text = 0
            If TextBox4b.Text = "" Then TextBox4b.Text = 0
            If TextBox5.Text = "" Then TextBox5.Text = 0
            If TextBox6.Text = "" Then TextBox6.Text = 0
            If TextBox7b.Text = "" Then TextBox7b.Text = 0
            If TextBox8.Text = "" Then TextBox8.Text = 0
            If TextBox9.Text = "" Then TextBox9.Text = 0

            ' Re-reads every box, because the integer copies are not updated when text changes by
            ' other means, such as autofill.
            textbox1Value = TextBox1.Text
            textbox2Value = TextBox2.Text
            textbox3Value = TextBox3.Text
            textbox4bValue = TextBox4b.Text
            textbox5Value = TextBox5.Text
            textbox6Value = TextBox6.Text
            textbox7bValue = TextBox7b.Text
            textbox8Value = TextBox8.Text
            textbox9Value = TextBox9.Text

            ' Maps each line of boxes to one row's set number, weight and reps, in the same line
            ' order that autofill reverses when reading back.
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

            ' Date.Today carries no time of day, so every set saved on one day has the same date
            ' value. The date-then-exercise_id ordering in autofill depends on that to keep a day's
            ' sets together.
            workout_date = Date.Today

            Dim answer As MsgBoxResult
            Dim saveDate As Date
            saveDate = workout_date
            ' Every row is stored under this fixed user name.
            user_name = "xxx"
            ' The exercise name written here must match the string autofill queries for, or saved
            ' rows will not be found.
            thisexercise = "Seated Cable Rows"
            ' Declared outside the Try block so that Finally can reach it.
            Dim conn As SqlCeConnection = Nothing
            Try
                ' The same database file is opened by autofill, so both paths must name the same
                ' source.
                conn = New SqlCeConnection( _
                  "Data Source =\My Documents\pww_dbase.sdf")
                ' Three separate commands share one connection, and each carries its own parameter
                ' set.
                Dim iCmd1 As SqlCeCommand = conn.CreateCommand
                Dim iCmd2 As SqlCeCommand = conn.CreateCommand
                Dim iCmd3 As SqlCeCommand = conn.CreateCommand

                'Execute iCmd SQL statement
                iCmd1.CommandText = "Insert Into workout_ppc(user_name,date,exercise" + _
                                   ",set_number,weight,reps) Values (?,?,?,?,?,?)"
                ' SQL Server Compact binds "?" placeholders by position, so the parameters must be
                ' added in the same order as the column list. The names only serve the lookups
                ' below.
                iCmd1.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                iCmd1.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                iCmd1.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                iCmd1.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                iCmd1.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                iCmd1.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                ' Set number, weight and reps come from the first line of boxes.
                iCmd1.Parameters("user_name").Value = user_name
                iCmd1.Parameters("date").Value = workout_date
                iCmd1.Parameters("exercise").Value = thisexercise
                iCmd1.Parameters("set_number").Value = exSet1
                iCmd1.Parameters("weight").Value = exWeight1
                iCmd1.Parameters("reps").Value = exReps1


                ' The connection opens just before the first execute and stays open for all three
                ' inserts.
                conn.Open()
                ' Each insert commits on its own. If a later insert fails, the rows already
                ' written stay in the table.
                iCmd1.ExecuteNonQuery()

                iCmd2.CommandText = "Insert Into workout_ppc(user_name,date,exercise" + _
                                   ",set_number,weight,reps) Values (?,?,?,?,?,?)"
                iCmd2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                iCmd2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                iCmd2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                iCmd2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                iCmd2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                iCmd2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                iCmd2.Parameters("user_name").Value = user_name
                iCmd2.Parameters("date").Value = workout_date
                iCmd2.Parameters("exercise").Value = thisexercise
                iCmd2.Parameters("set_number").Value = exSet2
                iCmd2.Parameters("weight").Value = exWeight2
                iCmd2.Parameters("reps").Value = exReps2

                ' Second line of boxes, written on the same open connection.
                iCmd2.ExecuteNonQuery()

                iCmd3.CommandText = "Insert Into workout_ppc(user_name,date,exercise" + _
                                   ",set_number,weight,reps) Values (?,?,?,?,?,?)"
                iCmd3.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                iCmd3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                iCmd3.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                iCmd3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                iCmd3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                iCmd3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                iCmd3.Parameters("user_name").Value = user_name
                iCmd3.Parameters("date").Value = workout_date
                iCmd3.Parameters("exercise").Value = thisexercise
                iCmd3.Parameters("set_number").Value = exSet3
                iCmd3.Parameters("weight").Value = exWeight3
                iCmd3.Parameters("reps").Value = exReps3


                ' Third line of boxes. It gets the highest exercise_id of the three, so autofill
                ' reads it first.
                iCmd3.ExecuteNonQuery()
            Catch exc As SqlCeException
                ' Only database errors are caught here. The user sees the provider's message, and
                ' the boxes keep their values for another try.
                MsgBox("Your " + thisexercise + " sets could not be saved. " + exc.Message, _
                        vbOKOnly, "Workout Wizard")
                ' Reopens the save picture for a retry.
                savecounter = 0
                ' Leaving from inside Catch still runs Finally, so the connection is closed before
                ' the sub exits.
                Exit Sub
            Finally
                'finally to release database Resource even when error occurs
                If conn.State = ConnectionState.Open Then
                    ' Closing only when the state is Open covers failures that happen before
                    ' conn.Open was reached.
                    conn.Close()
                End If
            End Try
            ' Reached only after all three inserts succeed, because any database error leaves the
            ' sub in Catch.
            answer = MsgBox("Your " + thisexercise + " sets have been saved." + _
                            " Will you be adding more sets for this exercise?", _
                                vbYesNo, "Workout Wizard")
            ' Yes keeps the sheet open with empty boxes for the next three sets of the same
            ' exercise.
            If answer = vbYes Then

                '' Clear the sets from the screen now that they have been saved.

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

                ' If the check box was checked, unchecking it fires CheckStateChanged, which
                ' clears the boxes again and returns checkboxcounter to 0. If it was already
                ' unchecked, no event fires and the counter stays at 0.
                CheckBox1.CheckState = CheckState.Unchecked

                TextBox1.Focus()
            End If

            ' No clears the sheet the same way and then hides it.
            If answer = vbNo Then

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

                ' Keeps checkboxcounter matched to the box state, as in the Yes branch.
                CheckBox1.CheckState = CheckState.Unchecked

                ' The form is hidden rather than closed, so its fields and controls remain for the
                ' next time it is shown.
                Me.Hide()
            End If

            ' Re-enables the save picture after either answer.
            savecounter = 0
        End If


    End Sub

    ''' <summary>
    ''' Alternates on checkboxcounter rather than on the actual CheckState. Starting unchecked with
    ''' the counter at 0, checking autofills and sets it to 1, and unchecking clears the boxes and
    ''' sets it back to 0.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged

        ' Any path that changes CheckState in code also takes part in this alternation, as the
        ' save handler's uncheck does.
        If checkboxcounter = 0 Then
            autofill()

            ' Set after autofill returns. If autofill throws, the counter stays at 0.
            checkboxcounter = checkboxcounter + 1
        Else
            ' Empties all boxes and their integer copies, then returns focus to the first box for
            ' fresh entry.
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
            ' Makes the next change run autofill again.
            checkboxcounter = 0
        End If

    End Sub
    ''' <summary>
    ''' Fills the nine boxes from the three lines of the last save for this exercise, and
    ''' warns when there are none.
    ''' </summary>
    Public Sub autofill()

        ' Counts rows read from the newest date, starting at 1. It is still 1 after the loop only
        ' when no row was read at all.
        Dim setcounter As Integer = 1
        ' Date of the first row returned, which is the newest save. Every later row is compared
        ' against it.
        Dim lastdate As Date

        ' Resetting these first means values from an earlier autofill never leak into a line that
        ' this query does not fill.
        SET1 = 0
        WEIGHT1 = 0
        REPS1 = 0
        SET2 = 0
        WEIGHT2 = 0
        REPS2 = 0
        SET3 = 0
        WEIGHT3 = 0
        REPS3 = 0

        ' Must match the exercise name the save handler writes.
        thisexercise = "Seated Cable Rows"

        ' Boxes are emptied before the query, so the sheet shows nothing from earlier input while
        ' the database is read.
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""

        '''' Create a database connection and check to see if there are any previous
        '''' entries for this exercise, if not then a message will appear 
        '''' advising the user of this.
        '''' If entries are found the details of the last session will be entered into
        '''' the textboxes

        Dim cmd As SqlCeCommand
        ' Unlike the save handler, this connection and reader are used outside any Try block, so
        ' database errors propagate to the caller.
        Dim conn As SqlCeConnection
        Dim reader As SqlCeDataReader
        conn = New SqlCeConnection( _
                   "Data Source=\My Documents\pww_dbase.sdf")
        ' Opened before the command is built, because ExecuteReader needs an open connection.
        conn.Open()

        ' Rows come back newest date first, then newest row first within a date, so the first
        ' three are the last save, its third line first. Rows saved from blank lines (0, 0, 0)
        ' are read too.
        Dim cmd_string As String = "SELECT date,set_number,weight,reps" + _
                            " FROM workout_ppc WHERE "
        ' The exercise name is bound as a parameter rather than written into the SQL text.
        cmd_string = cmd_string + "(exercise = ?"
        cmd_string = cmd_string + ") " + _
                            " ORDER BY date DESC,exercise_id DESC"
        cmd = New SqlCeCommand( _
                                cmd_string, _
          conn)
        ' Same type and size as the save handler's exercise parameter.
        cmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        cmd.Parameters("exercise").Value = thisexercise


        ' The reader holds the connection until it is closed below.
        reader = cmd.ExecuteReader()
        ''Read SQL records

        While reader.Read()
            'Iterate through result records.
            If setcounter = 1 Then lastdate = CDate(reader("date"))
            ' Only rows from the newest date are loaded.
            If CDate(reader("date")) <> lastdate Then Exit While

            ' Rows come back in reverse save order. For example, a save that wrote ids 10, 11 and
            ' 12 for its first, second and third lines is returned as 12, 11, 10. Counter 1 fills
            ' line three, 2 fills line two, and 3 fills line one, which restores the on-screen
            ' layout.
            If setcounter = 3 Then
                ' Only the first three rows are kept, the third filling this line. setcounter keeps
                ' counting past 3, so later rows are read but ignored.
                SET1 = reader("set_number")
                WEIGHT1 = reader("weight")
                REPS1 = reader("reps")
            ElseIf setcounter = 2 Then
                SET2 = reader("set_number")
                WEIGHT2 = reader("weight")
                REPS2 = reader("reps")
            ElseIf setcounter = 1 Then
                SET3 = reader("set_number")
                WEIGHT3 = reader("weight")
                REPS3 = reader("reps")
            End If

            ' Increments for every row of the newest date, including those past the third.
            setcounter = setcounter + 1
        End While
        ' Closing the reader before the connection frees the connection so it can be closed.
        reader.Close()
        conn.Close()

        ' When no row was read, the message appears, and the boxes below are then left empty.
        If setcounter = 1 Then
            MsgBox("Sorry, There are no entries to display for this exercise.", _
                    vbOKOnly, "Workout Wizard")

        End If
        ' Each value is written as text and then blanked when it equals 0. A box that was empty at
        ' save time, and so stored as 0, therefore shows empty again, and lines with no row stay
        ' empty.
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
        TextBox7b.Text = SET3
        If TextBox7b.Text = 0 Then TextBox7b.Text = ""
        TextBox8.Text = WEIGHT3
        If TextBox8.Text = 0 Then TextBox8.Text = ""
        TextBox9.Text = REPS3
        If TextBox9.Text = 0 Then TextBox9.Text = ""


    End Sub


End Class
