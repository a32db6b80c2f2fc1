' Runs a touch-style entry sheet for three lines of one exercise, each line being a set number, a
' weight and a reps count held in three text boxes, and stores them in a local SQL Server Compact
' database. Picture boxes act as a numeric keypad, a clear key and a forward arrow, and each acts
' only on whichever text box has focus, which is why TextBox1 is focused at load and the arrow
' walks focus through the nine boxes. The save key turns the nine boxes into integers and inserts
' one workout_ppc row per line stamped with today's date, while the check box alternately fills
' the boxes from the newest stored rows for this exercise and empties them again. Form fields
' carry state between handlers: integer mirrors of each box, a counter that turns a second clear
' press into a full reset, a guard for the save handler and a toggle for the check box.
Imports System.Data.SqlServerCe

''' <summary>
''' All entry state lives in form fields rather than in locals, so it persists across handler calls
''' and while the form is hidden by the save dialog's No answer.
''' </summary>
Public Class Barbell_Press_Sheet

    ''' <summary>
    ''' Integer mirrors of the nine boxes, refreshed on every keypad press, on clear and again at
    ''' save. Boxes 1 to 3 hold the first line (set, weight, reps), 4b to 6 the second and 7b to 9
    ''' the third, as the routing in the save handler shows.
    ''' </summary>
    Dim textbox1Value, textbox2Value, textbox3Value, textbox4bValue, textbox5Value, textbox6Value, textbox7bValue, textbox8Value, textbox9Value As Integer
    ''' <summary>
    ''' At 0 the clear key empties only the focused box; after such a clear it is 1, so the next
    ''' clear press empties all nine boxes. Every digit key and every box's GotFocus handler puts it
    ''' back to 0, so the full reset needs two clear presses with nothing in between.
    ''' </summary>
    Dim clrcounter As Integer = 0       ' clear/del button press counter
    ''' <summary>
    ''' Set to 1 while the save handler runs and back to 0 when it finishes or when the database
    ''' step fails.
    ''' </summary>
    Dim savecounter As Integer = 0      ' save counter toggle
    ''' <summary>
    ''' These three are filled inside the save handler just before the inserts; autofill also sets
    ''' thisexercise before its query.
    ''' </summary>
    Dim user_name As String
    Dim workout_date As Date
    Dim thisexercise As String
    ''' <summary>
    ''' Copies of the mirror fields made at save time; each set/weight/reps triple becomes one
    ''' inserted row, triple 1 from boxes 1 to 3, triple 2 from 4b to 6 and triple 3 from 7b to 9.
    ''' </summary>
    Dim exSet1, exWeight1, exReps1, exSet2, exWeight2, exReps2, exSet3, exWeight3, exReps3 As Integer
    ' ********* Autofill Variables *********
    Dim checkboxcounter As Integer = 0       ' toggle for checkbox-autofill pre-fill 1 = checked / 0 = unchecked (triggered by check changed event)
    ''' <summary>
    ''' Filled by autofill from the newest rows. autofill sets them to 0 first, so when fewer than
    ''' three rows come back, the missing slots stay 0.
    ''' </summary>
    Dim SET1, WEIGHT1, REPS1, SET2, WEIGHT2, REPS2, SET3, WEIGHT3, REPS3 As Integer


    ''' <summary>
    ''' Application.Run shows this form as the main form and keeps the message loop going until that
    ''' form is closed.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New Barbell_Press_Sheet())

    End Sub
    ' *********** Start Menu Code Here **********
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' returns to the wizard form selection page
        ' check whether there is already an instance of the form running
        If formTracker.frmWorkoutWizard Is Nothing Then
            ' No wizard instance is held yet, so one is created before the Show call below.
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        Else
            ' An existing wizard is closed and replaced, so the tracker field only ever holds the
            ' instance shown next; this sheet itself stays open.
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard()

        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub
    ' *********** End Menu Code Here **********


    Private Sub Barbell_Press_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Every keypad, clear and arrow handler acts only on the focused box, so without this
        ' focus the first key presses would change nothing.
        TextBox1.Focus()
    End Sub

    ' ****************** NUMERIC KEYPADE ***************************
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Typing after a single clear cancels the pending full reset, so the next clear press
        ' again empties only the focused box.
        clrcounter = 0      ' Clear focus counter
        If TextBox1.Focused = True Then
            ' The digit is appended as text, so the box builds the number left to right: "12"
            ' followed by this key gives "121".
            TextBox1.Text = TextBox1.Text & "1"
            ' The string is compared to the number as a numeric value, which caps a box at 10000:
            ' "1000" plus "1" gives "10001", which is over the limit, so the box restarts with
            ' just this digit, while "1000" plus "0" gives "10000" and is kept.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If
            ' Only keypad digits ever reach the box here, so the text always converts; the mirror
            ' field then matches the box.
            Me.textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "1"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "1"
            End If
            Me.textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "1"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "1"
            End If
            Me.textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "1"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "1"
            End If
            Me.textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "1"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "1"
            End If
            Me.textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "1"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "1"
            End If
            Me.textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "1"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "1"
            End If
            Me.textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "1"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "1"
            End If
            Me.textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "1"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "1"
            End If
            Me.textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Digit key 2, same steps as the 1 key: "5000" plus "2" is "50002", over 10000, so the box
    ''' restarts at "2"; "999" plus "2" is "9992" and is kept.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0      ' Clear focus counter
        If TextBox1.Focused = True Then
            ' Appending works on the text, so a box that was empty becomes just "2".
            TextBox1.Text = TextBox1.Text & "2"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "2"
            End If
            Me.textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "2"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "2"
            End If
            Me.textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "2"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "2"
            End If
            Me.textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "2"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "2"
            End If
            Me.textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "2"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "2"
            End If
            Me.textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "2"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "2"
            End If
            Me.textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "2"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "2"
            End If
            Me.textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "2"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "2"
            End If
            Me.textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "2"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "2"
            End If
            Me.textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Digit key 3, same steps as the 1 key: "3000" plus "3" gives "30003", which exceeds 10000 and
    ''' resets the box to "3".
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0      ' Clear focus counter
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "3"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "3"
            End If
            Me.textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "3"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "3"
            End If
            Me.textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "3"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "3"
            End If
            Me.textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "3"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "3"
            End If
            Me.textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "3"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "3"
            End If
            Me.textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "3"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "3"
            End If
            Me.textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "3"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "3"
            End If
            Me.textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "3"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "3"
            End If
            Me.textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "3"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "3"
            End If
            Me.textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Digit key 4, same steps as the 1 key: "450" plus "4" gives "4504", within the cap, so it
    ''' stays and the mirror field becomes 4504.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0      ' Clear focus counter
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "4"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "4"
            End If
            Me.textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "4"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "4"
            End If
            Me.textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "4"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "4"
            End If
            Me.textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "4"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "4"
            End If
            Me.textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "4"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "4"
            End If
            Me.textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "4"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "4"
            End If
            Me.textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "4"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "4"
            End If
            Me.textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "4"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "4"
            End If
            Me.textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "4"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "4"
            End If
            Me.textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Digit key 5, same steps as the 1 key: "9999" plus "5" gives "99995", over 10000, so the box
    ''' shows "5" again.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0      ' Clear focus counter
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "5"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "5"
            End If
            Me.textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "5"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "5"
            End If
            Me.textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "5"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "5"
            End If
            Me.textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "5"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "5"
            End If
            Me.textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "5"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "5"
            End If
            Me.textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "5"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "5"
            End If
            Me.textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "5"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "5"
            End If
            Me.textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "5"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "5"
            End If
            Me.textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "5"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "5"
            End If
            Me.textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Digit key 6, same steps as the 1 key: "1200" plus "6" gives "12006", which is over the cap
    ''' and resets to "6".
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0      ' Clear focus counter
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "6"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "6"
            End If
            Me.textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "6"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "6"
            End If
            Me.textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "6"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "6"
            End If
            Me.textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "6"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "6"
            End If
            Me.textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "6"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "6"
            End If
            Me.textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "6"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "6"
            End If
            Me.textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "6"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "6"
            End If
            Me.textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "6"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "6"
            End If
            Me.textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "6"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "6"
            End If
            Me.textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Digit key 7, same steps as the 1 key: "70" plus "7" gives "707", kept as typed.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0      ' Clear focus counter
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "7"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "7"
            End If
            Me.textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "7"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "7"
            End If
            Me.textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "7"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "7"
            End If
            Me.textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "7"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "7"
            End If
            Me.textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "7"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "7"
            End If
            Me.textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "7"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "7"
            End If
            Me.textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "7"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "7"
            End If
            Me.textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "7"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "7"
            End If
            Me.textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "7"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "7"
            End If
            Me.textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Digit key 8, same steps as the 1 key: "8888" plus "8" gives "88888", over 10000, so the box
    ''' restarts at "8".
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0      ' Clear focus counter
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "8"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "8"
            End If
            Me.textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "8"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "8"
            End If
            Me.textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "8"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "8"
            End If
            Me.textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "8"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "8"
            End If
            Me.textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "8"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "8"
            End If
            Me.textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "8"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "8"
            End If
            Me.textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "8"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "8"
            End If
            Me.textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "8"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "8"
            End If
            Me.textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "8"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "8"
            End If
            Me.textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Digit key 9, same steps as the 1 key: "999" plus "9" gives "9999", which is still under the
    ''' cap and stays.
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0      ' Clear focus counter
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "9"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "9"
            End If
            Me.textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "9"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "9"
            End If
            Me.textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "9"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "9"
            End If
            Me.textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "9"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "9"
            End If
            Me.textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "9"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "9"
            End If
            Me.textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "9"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "9"
            End If
            Me.textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "9"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "9"
            End If
            Me.textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "9"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "9"
            End If
            Me.textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "9"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "9"
            End If
            Me.textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ''' <summary>
    ''' Digit key 0, same steps as the 1 key. An empty box becomes "0" and a following digit gives
    ''' text such as "05", which still converts to 5; "10000" plus "0" is "100000" and resets to
    ''' "0".
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0      ' Clear focus counter
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "0"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "0"
            End If
            Me.textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "0"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "0"
            End If
            Me.textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "0"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "0"
            End If
            Me.textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "0"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "0"
            End If
            Me.textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "0"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "0"
            End If
            Me.textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "0"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "0"
            End If
            Me.textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "0"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "0"
            End If
            Me.textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "0"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "0"
            End If
            Me.textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "0"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "0"
            End If
            Me.textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub
    ' ***************  END NUMERIC KEYPAD **************************

    ' ******************** Clear/Delete Button **********************
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        ' A second clear press with no digit or focus change in between wipes all nine boxes and
        ' their mirror fields.
        If clrcounter = 1 Then       ' checks to see if this is the second time clear button is pressed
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
            ' Moving focus here raises TextBox1's GotFocus when it comes from another box, which
            ' sets clrcounter to 0. If the focus change takes effect at once, the TextBox1 check
            ' below then also runs and leaves clrcounter at 1.
            TextBox1.Focus()          ' sets focus back to top textbox at reset
        End If

        ' Single clear: only the focused box and its mirror are reset, and clrcounter is set to 1
        ' so that the next press clears everything.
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
    ''' Resets the clear counter whenever this box gains focus, so after moving to another box a
    ''' clear press first empties only that box.
    ''' </summary>
    Private Sub TextBox1_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        ' ensures that the cursor disappears when switching from focuse to focus
        clrcounter = 0
    End Sub
    ''' <summary>
    ''' Same reset as the TextBox1 focus handler, for the first line's weight box.
    ''' </summary>
    Private Sub TextBox2_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus
        ' ensures that the cursor disappears when switching from focuse to focus
        clrcounter = 0
    End Sub
    ''' <summary>
    ''' Same reset as the TextBox1 focus handler, for the first line's reps box.
    ''' </summary>
    Private Sub TextBox3_focued(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.GotFocus
        ' ensures that the cursor disappears when switching from focuse to focus
        clrcounter = 0
    End Sub
    ''' <summary>
    ''' Same reset as the TextBox1 focus handler, for the second line's set box.
    ''' </summary>
    Private Sub TextBox4b_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4b.GotFocus
        ' ensures that the cursor disappears when switching from focuse to focus
        clrcounter = 0
    End Sub
    ''' <summary>
    ''' Same reset as the TextBox1 focus handler, for the second line's weight box.
    ''' </summary>
    Private Sub TextBox5_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.GotFocus
        ' ensures that the cursor disappears when switching from focuse to focus
        clrcounter = 0
    End Sub
    ''' <summary>
    ''' Same reset as the TextBox1 focus handler, for the second line's reps box.
    ''' </summary>
    Private Sub TextBox6_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox6.GotFocus
        ' ensures that the cursor disappears when switching from focuse to focus
        clrcounter = 0
    End Sub
    ''' <summary>
    ''' Same reset as the TextBox1 focus handler, for the third line's set box.
    ''' </summary>
    Private Sub TextBox7b_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox7b.GotFocus
        ' ensures that the cursor disappears when switching from focuse to focus
        clrcounter = 0
    End Sub
    ''' <summary>
    ''' Same reset as the TextBox1 focus handler, for the third line's weight box.
    ''' </summary>
    Private Sub TextBox8_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox8.GotFocus
        ' ensures that the cursor disappears when switching from focuse to focus
        clrcounter = 0
    End Sub
    ''' <summary>
    ''' Same reset as the TextBox1 focus handler, for the third line's reps box.
    ''' </summary>
    Private Sub TextBox9_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox9.GotFocus
        ' ensures that the cursor disappears when switching from focuse to focus
        clrcounter = 0
    End Sub
    ' ******************** Forward Arrow **********************
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' Without this flag, moving focus from TextBox1 to TextBox2 would make the next If see
        ' TextBox2 as focused and move again, so one press could run down the whole chain.
        Dim toggle As Integer = 0        ' ensures only one cursor advances per button press
        ' Focus moves in the order 1, 2, 3, 4b, 5, 6, 7b, 8, 9 and wraps from 9 back to 1; when no
        ' box is focused the press does nothing.
        If TextBox1.Focused = True And toggle = 0 Then
            TextBox2.Focus()
            toggle = 1
        End If
        If TextBox2.Focused = True And toggle = 0 Then
            TextBox3.Focus()
            toggle = 1
        End If
        If TextBox3.Focused = True And toggle = 0 Then
            TextBox4b.Focus()
            toggle = 1
        End If
        If TextBox4b.Focused = True And toggle = 0 Then
            TextBox5.Focus()
            toggle = 1
        End If
        If TextBox5.Focused = True And toggle = 0 Then
            TextBox6.Focus()
            toggle = 1
        End If
        If TextBox6.Focused = True And toggle = 0 Then
            TextBox7b.Focus()
            toggle = 1
        End If
        If TextBox7b.Focused = True And toggle = 0 Then
            TextBox8.Focus()
            toggle = 1
        End If
        If TextBox8.Focused = True And toggle = 0 Then
            TextBox9.Focus()
            toggle = 1
        End If
        If TextBox9.Focused = True And toggle = 0 Then
            ' The last box wraps to the first, so repeated presses cycle through all nine boxes.
            TextBox1.Focus()
            toggle = 1
        End If
    End Sub
    ' Save Button
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        ' Guards the handler body; it is released at the end and in the database failure path.
        If savecounter = 0 Then             ' ensures the the following event does not fire more than once per button click
            savecounter = 1
            ' ensures that Null values are converted to numbers before going into database
            If TextBox1.Text = "" Then
                ' Assigning the integer 0 stores the text "0". A blank box would make CInt below
                ' throw, and the zero also keeps a blank out of the reps, weight and set columns.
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

            ' By this point every box holds either "0" or keypad digits, so each conversion yields
            ' a number from 0 to 10000.
            textbox1Value = CInt(TextBox1.Text)     ' sets values so to prepare for export to database
            textbox2Value = CInt(TextBox2.Text)
            textbox3Value = CInt(TextBox3.Text)
            textbox4bValue = CInt(TextBox4b.Text)
            textbox5Value = CInt(TextBox5.Text)
            textbox6Value = CInt(TextBox6.Text)
            textbox7bValue = CInt(TextBox7b.Text)
            textbox8Value = CInt(TextBox8.Text)
            textbox9Value = CInt(TextBox9.Text)

            ' Each three-box line becomes one database row: boxes 1 to 3 feed the first insert, 4b
            ' to 6 the second and 7b to 9 the third. Empty lines are still saved, as 0/0/0 rows.
            exSet1 = textbox1Value                  ' routing values to proper variables for exporting to database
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


            ' Date.Today has no time part, so every save on one day stores the same date value.
            ' Autofill tells that day's saves apart by exercise_id.
            workout_date = Date.Today            ' enters todays's date into vairiable so to prepare for insertion into the data table
            Dim thisdate As Date = workout_date

            user_name = "xxx"      ' this variable will get set in a bigger application (designed for laptop)
            ' This exact exercise name is what autofill later filters on, so both places must use
            ' the same string.
            thisexercise = "Barbell Press"
            ' Declared outside the Try so the Finally block can check and close it.
            Dim cn As SqlCeConnection = Nothing        ' connection required for inserting to database table
            Try
                ' The same database file path is used by autofill; the three commands below all
                ' run on this one connection.
                cn = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
                Dim cmd As SqlCeCommand = cn.CreateCommand()
                Dim cmd2 As SqlCeCommand = cn.CreateCommand()
                Dim cmd3 As SqlCeCommand = cn.CreateCommand()

                ' **************** set first set to save table ******************
                cmd.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"   ' paramatized command for security
                ' Parameter types and sizes match the column list: the two text columns are
                ' fixed-length Unicode, the date column is a DateTime and the three counts are
                ' integers.
                cmd.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))      ' string variable goes here
                cmd.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))               ' date/time variable goes here
                cmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))       ' string variable goes here
                cmd.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                cmd.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                cmd.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                cmd.Parameters("user_name").Value = user_name
                cmd.Parameters("date").Value = workout_date
                cmd.Parameters("exercise").Value = thisexercise
                cmd.Parameters("set_number").Value = exSet1
                cmd.Parameters("weight").Value = exWeight1
                cmd.Parameters("reps").Value = exReps1

                ' Opened only after the first command is fully prepared; it stays open for the
                ' second and third inserts and is closed in Finally.
                cn.Open()               ' open connection to database
                ' Each insert is executed on its own with no transaction around the three, so if
                ' the second or third one fails, rows already inserted stay in the table.
                cmd.ExecuteNonQuery()   ' load values into database
                ' **************** set 2 to save table ********************
                cmd2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"   ' paramatized command for security
                ' Same parameter layout as the first insert, carrying the second line's values.
                cmd2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))      ' string variable goes here
                cmd2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))               ' date/time variable goes here
                cmd2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))       ' string variable goes here
                cmd2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                cmd2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                cmd2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                cmd2.Parameters("user_name").Value = user_name
                cmd2.Parameters("date").Value = workout_date
                cmd2.Parameters("exercise").Value = thisexercise
                cmd2.Parameters("set_number").Value = exSet2
                cmd2.Parameters("weight").Value = exWeight2
                cmd2.Parameters("reps").Value = exReps2
                ' The connection opened for the first insert is still open here.
                cmd2.ExecuteNonQuery()   ' load values into database

                ' **************** set 3 to save table ********************
                cmd3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"   ' paramatized command for security
                ' Same parameter layout again, carrying the third line's values.
                cmd3.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))      ' string variable goes here
                cmd3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))               ' date/time variable goes here
                cmd3.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))       ' string variable goes here
                cmd3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                cmd3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                cmd3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                cmd3.Parameters("user_name").Value = user_name
                cmd3.Parameters("date").Value = workout_date
                cmd3.Parameters("exercise").Value = thisexercise
                cmd3.Parameters("set_number").Value = exSet3
                cmd3.Parameters("weight").Value = exWeight3
                cmd3.Parameters("reps").Value = exReps3
                ' After this call all three lines are stored, in the order of the grid, so their
                ' exercise_id values rise from line one to line three, which autofill relies on
                ' when it reads them back.
                cmd3.ExecuteNonQuery()   ' load values into database

            Catch ex As SqlCeException
                ' Only database exceptions are caught; the message names the exercise and passes
                ' on the exception text.
                MsgBox("Your " & thisexercise & " sets could not be saved. " & ex.Message, , "Workout Wizard")
                ' Releases the guard so another save can be tried; Exit Sub still runs the Finally
                ' block before leaving.
                savecounter = 0
                Exit Sub
            Finally
                ' Closes the connection on success and on failure alike, but only when it actually
                ' reached the open state.
                If cn.State = ConnectionState.Open Then
                    cn.Close()          ' close connection
                End If
            End Try
            ' presents an option for adding exercise sets in the event that there are more than three for this exercise
            Dim retVal As MsgBoxResult
            ' This dialog shows only when every insert succeeded, since the Catch leaves the
            ' handler.
            retVal = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")
            ' Yes clears the sheet for the next three lines of the same exercise and keeps the
            ' form on screen.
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
                ' When the box is checked, this raises CheckStateChanged with checkboxcounter at
                ' 1, so that handler empties the boxes again and resets its toggle to 0, keeping
                ' the toggle in step with the box.
                CheckBox1.CheckState = CheckState.Unchecked
                TextBox1.Focus()
            End If
            ' No does the same reset but hides the form, so the instance and its fields remain for
            ' a later Show.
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
            ' Releases the guard after either answer, so the next tap of the save key runs a new
            ' save.
            savecounter = 0
        End If

    End Sub

    ''' <summary>
    ''' The handler does not read the check state; it alternates on every change, so the first
    ''' change runs autofill and the next one empties the boxes. Example: check sets the counter to
    ''' 1 after filling, uncheck clears the boxes and sets it back to 0.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        If checkboxcounter = 0 Then
            ' Autofill runs before the toggle moves, so if it throws, the counter stays at 0 and
            ' the next change tries to fill again.
            autofill()
            checkboxcounter = checkboxcounter + 1
        Else                '## reset to prepaare for next autofill
            ' Second change: empties all boxes and mirrors and puts focus back on the first box,
            ' ready for typing.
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
    ''' Fills the nine boxes from the stored rows of this exercise on the newest saved date. The
    ''' mirror fields are not touched, which is harmless because save rebuilds them from the box
    ''' text.
    ''' </summary>
    Sub autofill()
        ' Starts at 1 and is raised once per row read, so it ends as one more than the number of
        ' newest-date rows read; 1 therefore means no rows at all.
        Dim counter As Integer = 1          ' counts how many records have been fetched (at the moment only up to three records)
        thisexercise = "Barbell Press"          ' change this for the other instances of this form
        ' Zeroing first means a slot with no matching row reads back as 0 and is shown blank at
        ' the end.
        SET1 = 0
        WEIGHT1 = 0
        REPS1 = 0
        SET2 = 0
        WEIGHT2 = 0
        REPS2 = 0
        SET3 = 0
        WEIGHT3 = 0
        REPS3 = 0
        ' The boxes are emptied before the query so no earlier entry survives when fewer rows come
        ' back.
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""

        Dim cn As New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        ' Opened without a Try, so a database error here leaves the handler with the exception.
        cn.Open()
        ' coammand to fetch three records associated with the desired exercise
        Dim sCmd As String = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        ' Only exercise is filtered, so rows for every user_name are read. The 0/0/0 rows that
        ' the save stores for blank grid rows are read too, so blank lines come back blank.
        sCmd = sCmd & "(exercise = ?"
        ' Descending date and then descending exercise_id put the rows of the most recent save
        ' first, its third line ahead of its second and first.
        sCmd = sCmd & ")  ORDER BY date DESC,exercise_id DESC"
        Dim cmd As SqlCeCommand = New SqlCeCommand(sCmd, cn)
        ' Bound by position to the single ? in the WHERE clause, so only rows stored under this
        ' exact exercise name match.
        cmd.Parameters.Add(New SqlCeParameter("exercise", thisexercise))
        ' Newest date first, then newest row first, so the last save's third line comes first.
        ' Only rows of the newest date fill slots; a row of an earlier date ends the loop.
        Dim reader As SqlCeDataReader = cmd.ExecuteReader()
        ' Set from the first row and compared only from the second row on, so its starting value
        ' never affects the result.
        Dim lastDate As Date

        Do While (reader.Read)
            ' A change of date ends the read, so older days never fill a slot. Rows past the third
            ' with the same date are read and only counted, leaving slots unchanged.
            If counter > 1 AndAlso CDate(reader.Item("date")) <> lastDate Then Exit Do
            ' The third row read belongs to the first grid line. Example: a save stored (1,100,5),
            ' (2,110,5), (3,120,4) with rising ids; reading newest first puts (3,120,4) in boxes
            ' 7b to 9, (2,110,5) in 4b to 6 and (1,100,5) in 1 to 3, the order they were typed in.
            If counter = 3 Then
                ' Assigned straight into Integer fields; the save step always stores numbers in
                ' these columns, never blanks.
                SET1 = reader.Item("set_number")
                WEIGHT1 = reader.Item("weight")
                REPS1 = reader.Item("reps")
            ElseIf counter = 2 Then
                SET2 = reader.Item("set_number")
                WEIGHT2 = reader.Item("weight")
                REPS2 = reader.Item("reps")
            ElseIf counter = 1 Then
                ' Only the first row fixes the date that later rows must match.
                lastDate = CDate(reader.Item("date"))
                SET3 = reader.Item("set_number")
                WEIGHT3 = reader.Item("weight")
                REPS3 = reader.Item("reps")
            End If
            counter = counter + 1
        Loop
        ' Reader and connection are closed once the loop ends, whether it reached the end of the
        ' rows or stopped at an older date.
        reader.Close()
        cn.Close()

        ' This shows only when no row was read, so nothing is filled.
        If counter = 1 Then
            ' The boxes below then stay blank because every slot is still 0.
            MsgBox("Sorry, There are no entries to display for this exercise.", , "Workout Wizard")
        End If


        ' The integer is shown as its text, and the test below compares that text numerically, so
        ' a 0 slot shows empty rather than "0"; this covers both unfilled slots and the 0/0/0 rows
        ' the save stores for blank lines.
        TextBox1.Text = SET1
        If TextBox1.Text = 0 Then
            TextBox1.Text = ""
        End If
        TextBox2.Text = WEIGHT1
        If TextBox2.Text = 0 Then
            TextBox2.Text = ""
        End If
        TextBox3.Text = REPS1
        If TextBox3.Text = 0 Then
            TextBox3.Text = ""
        End If

        ' The second grid line comes from the second row read, under the same zero-to-blank rule.
        TextBox4b.Text = SET2
        If TextBox4b.Text = 0 Then
            TextBox4b.Text = ""
        End If
        TextBox5.Text = WEIGHT2
        If TextBox5.Text = 0 Then
            TextBox5.Text = ""
        End If
        TextBox6.Text = REPS2
        If TextBox6.Text = 0 Then
            TextBox6.Text = ""
        End If

        ' The third grid line comes from the first row read, the last line of the newest save.
        TextBox7b.Text = SET3
        If TextBox7b.Text = 0 Then
            TextBox7b.Text = ""
        End If
        TextBox8.Text = WEIGHT3
        If TextBox8.Text = 0 Then
            TextBox8.Text = ""
        End If
        TextBox9.Text = REPS3
        If TextBox9.Text = 0 Then
            TextBox9.Text = ""
        End If

    End Sub
End Class
