' Collects three rows of set number, weight and reps for seated dumbbell curls and stores them in
' a SQL Server Compact database. Nine text boxes hold the values, and clickable picture boxes act
' as a keypad that edits whichever box has focus: digit keys append, one key moves focus to the
' next box, and one key clears one box or, on a second press, all nine. Save parses the boxes into
' integers and inserts three rows into workout_ppc, all stamped with today's date. Checking
' CheckBox1 loads the latest day's rows for this exercise back into the boxes, and its next state
' change blanks them. The fields clrcounter, savecounter and checkboxcounter carry state from one
' handler to the next.
Imports System.Data.SqlServerCe
Public Class Seated_Dumbbell_Curls_Sheet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Integer copies of the boxes' text. Save maps TextBox1, 2 and 3 to set, weight and reps of
    ''' row one, 4b, 5 and 6 to row two, and 7b, 8 and 9 to row three. The keypad and clear handlers
    ''' keep these in step with the text, but autofill does not.
    ''' </summary>
    Dim textbox1Value, textbox2Value, textbox3Value, textbox4bValue, textbox5Value As Integer
    Dim textbox6Value, textbox7bValue, textbox8Value, textbox9Value As Integer
    ''' <summary>
    ''' clrcounter is 1 only right after a clear press has emptied the focused box; a digit key or
    ''' any box gaining focus sets it back to 0. Save does nothing while savecounter is 1, and it
    ''' returns to 0 when a save ends or fails.
    ''' </summary>
    Dim clrcounter As Integer = 0, savecounter As Integer = 0
    ''' <summary>
    ''' Values written to the user_name, date and exercise columns of each row that Save inserts.
    ''' </summary>
    Dim user_name As String
    Dim workout_date As DateTime
    Dim thisexercise As String
    ''' <summary>
    ''' Per-row values that Save binds to the three insert commands, taken from the integer copies
    ''' of the boxes.
    ''' </summary>
    Dim exSet1, exWeight1, exReps1, exSet2, exWeight2, exReps2, exSet3, exWeight3, exReps3 As Integer
    ''' <summary>
    ''' Flips on each CheckBox1 state change, whichever way the box changes: 0 means the next change
    ''' runs autofill, and 1 means the next change blanks the sheet.
    ''' </summary>
    Dim checkboxcounter As Integer = 0
    ''' <summary>
    ''' The last session's rows as read by autofill. Each call resets them to 0 first, so a slot
    ''' that the query does not reach stays 0.
    ''' </summary>
    Dim SET1, WEIGHT1, REPS1, SET2, WEIGHT2, REPS2, SET3, WEIGHT3, REPS3 As Integer
    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Entry point when this form is started directly; it runs the message loop until the form
    ''' closes.
    ''' </summary>
    Public Shared Sub Main()
        System.Windows.Forms.Application.Run(New Seated_Dumbbell_Curls_Sheet())
    End Sub
    ''' <summary>
    ''' Any wizard form already held in formTracker is closed and replaced by a new one, so the
    ''' shared slot refers to the window that is shown.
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

    Private Sub Seated_Dumbbell_Curls_Sheet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Puts the first box in focus so that keypad digits have a target from the start.
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Appends the digit 1 to the focused box and stores the result in that box's integer field.
    ''' Each check is separate, but only one box can hold focus at a time, so at most one block
    ''' takes effect. Resetting clrcounter means a later clear press again empties only one box.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "1"
            ' The text is converted to a number for this comparison, which caps an entry at 10000.
            ' For example, "2000" followed by 1 becomes "20001", which is over the cap, so the box
            ' restarts with just "1". An empty box simply becomes "1".
            If TextBox1.Text > 10000 Then TextBox1.Text = "1"
            ' The text is converted to an Integer after the cap is applied, so the field never
            ' holds more than 10000.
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
    ''' Same keypad step as the 1 key, but appends 2. For example, "5000" becomes "50002", which
    ''' exceeds 10000, so the box restarts as "2".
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
    ''' Keypad key for 3. For example, "999" becomes "9993", which stays under 10000 and is kept,
    ''' and the integer field becomes 9993.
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
    ''' Keypad key for 4. For example, "1200" becomes "12004", which is over the cap, so the box
    ''' restarts as "4".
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
    ''' Keypad key for 5. For example, "45" becomes "455", and that value is copied into the integer
    ''' field of whichever box has focus.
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
    ''' Keypad key for 6. For example, "3000" becomes "30006", which is over 10000, so the box
    ''' restarts as "6".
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
    ''' Keypad key for 7. It also resets clrcounter, so a clear press after this key empties only
    ''' the focused box.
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
    ''' Keypad key for 8. For example, "7" becomes "78", and "9000" becomes "90008", which restarts
    ''' as "8".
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
    ''' Keypad key for 9. For example, "1000" becomes "10009", which is over the cap, so the box
    ''' restarts as "9".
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
    ''' Keypad key for 0, the only key that can land exactly on the cap. "1000" becomes "10000",
    ''' which is not over 10000 and is kept, while "10000" becomes "100000" and restarts as "0".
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
    ''' Clear key with two steps. The first press empties only the focused box and sets clrcounter
    ''' to 1. A second press, with no digit key or focus change in between, empties all nine boxes
    ''' and zeroes their integer fields.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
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
            ' Focus goes back to the first box, and the per-box checks below then run against this
            ' new focus rather than the box that was focused before.
            TextBox1.Focus()
        End If
        ' First-press path: only the focused box is emptied, and clrcounter is set to 1 so that
        ' the next press clears everything.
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
    ''' Each of these focus handlers resets the clear key to its first step, so clearing a box and
    ''' then moving to another one needs two new presses to clear all.
    ''' </summary>
    Private Sub TextBox1_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        clrcounter = 0
    End Sub
    Private Sub TextBox2_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus
        clrcounter = 0
    End Sub
    Private Sub TextBox3_focued(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.GotFocus
        clrcounter = 0
    End Sub
    Private Sub TextBox4b_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4b.GotFocus
        clrcounter = 0
    End Sub
    Private Sub TextBox5_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.GotFocus
        clrcounter = 0
    End Sub
    Private Sub TextBox6_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox6.GotFocus
        clrcounter = 0
    End Sub
    Private Sub TextBox7b_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox7b.GotFocus
        clrcounter = 0
    End Sub
    Private Sub TextBox8_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox8.GotFocus
        clrcounter = 0
    End Sub
    Private Sub TextBox9_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox9.GotFocus
        clrcounter = 0
    End Sub

    ''' <summary>
    ''' Moves focus to the next box in the order 1, 2, 3, 4b, 5, 6, 7b, 8, 9 and wraps from the last
    ''' box back to the first.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' Once focus has moved, the following checks would see the new box as focused and move it
        ' again. This flag lets only the first match act, so each press advances by exactly one
        ' box.
        Dim textboxCtrl As Integer = 0
        If TextBox1.Focused And textboxCtrl = 0 Then
            TextBox2.Focus()
            textboxCtrl = 1
        End If
        If TextBox2.Focused And textboxCtrl = 0 Then
            TextBox3.Focus()
            textboxCtrl = 1
        End If
        If TextBox3.Focused And textboxCtrl = 0 Then
            TextBox4b.Focus()
            textboxCtrl = 1
        End If
        If TextBox4b.Focused And textboxCtrl = 0 Then
            TextBox5.Focus()
            textboxCtrl = 1
        End If
        If TextBox5.Focused And textboxCtrl = 0 Then
            TextBox6.Focus()
            textboxCtrl = 1
        End If
        If TextBox6.Focused And textboxCtrl = 0 Then
            TextBox7b.Focus()
            textboxCtrl = 1
        End If
        If TextBox7b.Focused And textboxCtrl = 0 Then
            TextBox8.Focus()
            textboxCtrl = 1
        End If
        If TextBox8.Focused And textboxCtrl = 0 Then
            TextBox9.Focus()
            textboxCtrl = 1
        End If
        If TextBox9.Focused And textboxCtrl = 0 Then
            TextBox1.Focus()
            textboxCtrl = 1
        End If
    End Sub

    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        ' The guard is set before any work and cleared on every exit path shown, which stops a
        ' second save from starting while this one is still showing its messages.
        If savecounter = 0 Then
            savecounter = 1
            ' Blank boxes are given the text "0" so that converting them to Integer succeeds; an
            ' untouched row is therefore stored as set 0, weight 0 and reps 0.
            If TextBox1.Text = "" Then TextBox1.Text = 0
            If TextBox2.Text = "" Then TextBox2.Text = 0
            If TextBox3.Text = "" Then TextBox3.Text = 0
            If TextBox4b.Text = "" Then TextBox4b.Text = 0
            If TextBox5.Text = "" Then TextBox5.Text = 0
            If TextBox6.Text = "" Then TextBox6.Text = 0
            If TextBox7b.Text = "" Then TextBox7b.Text = 0
            If TextBox8.Text = "" Then TextBox8.Text = 0
            If TextBox9.Text = "" Then TextBox9.Text = 0

            ' Values are read back from Text rather than relying on the integer fields, because
            ' autofill fills only the text.
            textbox1Value = TextBox1.Text
            textbox2Value = TextBox2.Text
            textbox3Value = TextBox3.Text
            textbox4bValue = TextBox4b.Text
            textbox5Value = TextBox5.Text
            textbox6Value = TextBox6.Text
            textbox7bValue = TextBox7b.Text
            textbox8Value = TextBox8.Text
            textbox9Value = TextBox9.Text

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

            ' Today has no time of day, so every save on the same day carries the same date.
            ' Autofill groups a day's saves by that date.
            workout_date = Today.Date
            user_name = "xxx"
            thisexercise = "Seated Dumbbell Curls"
            Dim retVal As MsgBoxResult

            Dim myDate As New DateTime
            myDate = workout_date
            ' Declared before Try so that the Finally block can reach the connection.
            Dim myConnection As SqlCeConnection = Nothing
            Try
                myConnection = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")

                ' All three commands share this connection, which is opened once before the first
                ' insert and closed in Finally.
                Dim myCommand1 As SqlCeCommand = myConnection.CreateCommand
                Dim myCommand2 As SqlCeCommand = myConnection.CreateCommand
                Dim myCommand3 As SqlCeCommand = myConnection.CreateCommand
                ' The ? placeholders are filled in the order the parameters are added, so the Add
                ' calls must follow the column list; the names are used only to set values below.
                myCommand1.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"

                ' The NChar sizes, 30 and 35, set the declared length of the user and exercise
                ' text sent for each row.
                myCommand1.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                myCommand1.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                myCommand1.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                myCommand1.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                myCommand1.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                myCommand1.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                myCommand1.Parameters.Item("user_name").Value = user_name
                myCommand1.Parameters.Item("date").Value = workout_date
                myCommand1.Parameters.Item("exercise").Value = thisexercise
                myCommand1.Parameters.Item("set_number").Value = exSet1
                myCommand1.Parameters.Item("weight").Value = exWeight1
                myCommand1.Parameters.Item("reps").Value = exReps1
                ' The connection is opened only after the first command is fully set up, and the
                ' second and third inserts rely on it staying open.
                myConnection.Open()
                myCommand1.ExecuteNonQuery()

                ' The second insert repeats the same statement with the row-two values; user_name,
                ' date and exercise are the same on all three rows.
                myCommand2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"

                myCommand2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                myCommand2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                myCommand2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                myCommand2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                myCommand2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                myCommand2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                myCommand2.Parameters.Item("user_name").Value = user_name
                myCommand2.Parameters.Item("date").Value = workout_date
                myCommand2.Parameters.Item("exercise").Value = thisexercise
                myCommand2.Parameters.Item("set_number").Value = exSet2
                myCommand2.Parameters.Item("weight").Value = exWeight2
                myCommand2.Parameters.Item("reps").Value = exReps2
                myCommand2.ExecuteNonQuery()

                ' The third insert writes row three. No transaction wraps the inserts, so if a
                ' later insert fails, the earlier rows stay in the table.
                myCommand3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"

                myCommand3.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                myCommand3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                myCommand3.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                myCommand3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                myCommand3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                myCommand3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                myCommand3.Parameters.Item("user_name").Value = user_name
                myCommand3.Parameters.Item("date").Value = workout_date
                myCommand3.Parameters.Item("exercise").Value = thisexercise
                myCommand3.Parameters.Item("set_number").Value = exSet3
                myCommand3.Parameters.Item("weight").Value = exWeight3
                myCommand3.Parameters.Item("reps").Value = exReps3
                myCommand3.ExecuteNonQuery()

            Catch myCeException As SqlCeException
                ' Only SqlCeException is caught here. The guard is released so the user can press
                ' save again, and Exit Sub skips the prompt and leaves the boxes as they are.
                MsgBox("Your " & thisexercise & " sets could not be saved. " & myCeException.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                savecounter = 0
                Exit Sub
            Finally

                ' Finally also runs after the Exit Sub above, so the connection is closed on both
                ' the success path and the error path.
                If myConnection.State = ConnectionState.Open Then
                    myConnection.Close()
                End If
            End Try
            ' This prompt is reached only when all three inserts succeed.
            retVal = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")

            ' Yes keeps the form open and blank so that another three rows can be entered for the
            ' same exercise.
            If retVal = MsgBoxResult.Yes Then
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
                ' Unchecking raises CheckStateChanged only if the box was checked, and that
                ' handler blanks the boxes and puts checkboxcounter back to 0, so the next check
                ' runs autofill again.
                CheckBox1.CheckState = CheckState.Unchecked
                TextBox1.Focus()
            End If
            ' No clears the sheet in the same way and then hides the form rather than closing it,
            ' so the same instance can be shown again.
            If retVal = MsgBoxResult.No Then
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
            savecounter = 0
        End If
    End Sub

    Private Sub CheckBox1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        ' The action depends on the counter, not on the checked state. For example, checking runs
        ' autofill and sets the counter to 1, and the next change, normally unchecking, blanks all
        ' nine boxes and sets it back to 0.
        If checkboxcounter = 0 Then
            autofill()
            checkboxcounter = checkboxcounter + 1
        Else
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
    ''' Loads the last save's rows for this exercise into the three set rows. Only the Text
    ''' properties are filled; Save reads the values back from Text.
    ''' </summary>
    Public Sub autofill()

        ' Starts at 1 and goes up by one for each row read from the latest date, so it is still 1
        ' afterwards only if the query returned no rows.
        Dim exSet As Integer = 1
        Dim lastdate As Date
        thisexercise = "Seated Dumbbell Curls"

        ' The boxes and result slots are blanked first, so a row that the query does not reach
        ' shows as empty rather than keeping old values.
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""
        SET1 = 0 : WEIGHT1 = 0 : REPS1 = 0
        SET2 = 0 : WEIGHT2 = 0 : REPS2 = 0
        SET3 = 0 : WEIGHT3 = 0 : REPS3 = 0

        ' The connection is opened outside Try; the Finally block below closes it after the reader
        ' has finished.
        Dim cn As SqlCeConnection = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        cn.Open()
        Dim pocketWorkout2, strSearch As String
        ' Rows come newest date first, newest row first within a date, and only the first three
        ' of the latest date are used. The all-zero rows that Save writes for blank rows are read
        ' too.
        pocketWorkout2 = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        ' The filter is on exercise only, so rows saved under any user_name are included.
        strSearch = "(exercise = ?"
        ' Each save writes three rows, so the first three are the last save, its third line first.
        pocketWorkout2 += strSearch + ")  ORDER BY date DESC,exercise_id DESC"
        ' The single ? is filled from the one parameter added below, which uses the same NChar
        ' length as the insert in Save.
        Dim cm As SqlCeCommand = New SqlCeCommand(pocketWorkout2, cn)
        cm.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        cm.Parameters.Item("exercise").Value = thisexercise
        Dim dr As SqlCeDataReader = Nothing

        Try
        dr = cm.ExecuteReader()
        While (dr.Read())

            ' The first row fixes the date to match. Any later row with a different date ends the
            ' loop, because Save stamps each day with the same midnight value.
            If exSet = 1 Then
                lastdate = CDate(dr.Item("date"))
            ElseIf CDate(dr.Item("date")) <> lastdate Then
                Exit While
            End If
            ' Rows arrive in reverse, so the first row read fills row three, the second fills row
            ' two and the third fills row one. For example, with ids 13, 14 and 15 from one save,
            ' id 15 goes to row three and id 13 goes to row one. Any further rows with the same
            ' date are read but not stored.
            If exSet = 3 Then
                SET1 = dr.Item("set_number")
                WEIGHT1 = dr.Item("weight")
                REPS1 = dr.Item("reps")

            Else
                If exSet = 2 Then
                    SET2 = dr.Item("set_number")
                    WEIGHT2 = dr.Item("weight")
                    REPS2 = dr.Item("reps")
                Else
                    If exSet = 1 Then
                        SET3 = dr.Item("set_number")
                        WEIGHT3 = dr.Item("weight")
                        REPS3 = dr.Item("reps")
                    End If
                End If
            End If
            exSet = exSet + 1
        End While
        Finally
            ' The reader is closed before the connection and only if ExecuteReader returned one.
            If Not dr Is Nothing Then dr.Close()
            cn.Close()
        End Try
        ' Shown when no row was read. The fields are still filled below either way.
        If exSet = 1 Then
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
        End If
        ' Each slot is written as text and then blanked if it converts to 0, so both unread slots
        ' and the zero rows that Save writes for blank entries appear empty.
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
