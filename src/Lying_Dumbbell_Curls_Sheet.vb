' Runs a log sheet for one exercise: picture-box keys type digits into whichever of nine boxes has
' focus. The boxes form three rows of set number, weight and reps. A save key writes the three
' rows as three inserts into the workout_ppc table of a SQL Server Compact file. A check box loads
' the rows of the latest saved day back into the sheet. Integer fields mirror each box's text, and
' the counters clrcounter, savecounter and checkboxcounter carry the state that the clear key,
' save key and check box need between clicks.
Imports System.Data.SqlServerCe
Partial Public Class Lying_Dumbbell_Curls_Sheet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Integer copies of the nine boxes, named after them. TextBox1, 2 and 3 are row one's set
    ''' number, weight and reps; TextBox4b, 5 and 6 are row two's; TextBox7b, 8 and 9 are row
    ''' three's. Keypad presses and clears keep them in step with the text, but save reads the text
    ''' again before using it.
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
    ''' Set to 1 by a clear press on a focused box. Set back to 0 by any digit press or by a box
    ''' gaining focus. While it is 1, the next clear press empties all nine boxes instead of one.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' Is 1 only while a save is running; the save handler does nothing when clicked while it is 1,
    ''' and sets it back to 0 when it finishes or when an insert fails.
    ''' </summary>
    Dim savecounter As Integer = 0

    ''' <summary>
    ''' user_name, workout_date and thisexercise are filled just before the inserts and bound as the
    ''' first three values of every saved row.
    ''' </summary>
    Dim user_name As String
    Dim workout_date As Date
    Dim thisexercise As String

    ''' <summary>
    ''' Row one of a save, copied from TextBox1, 2 and 3; the exSet2 and exSet3 groups take rows two
    ''' and three the same way.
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
    ''' Steps 0, 1, 0 on each check-state change of CheckBox1. The change seen while it is 0 loads
    ''' the last save, and the next change empties the sheet. It counts changes; it does not read
    ''' whether the box is checked.
    ''' </summary>
    Dim checkboxcounter As Integer = 0
    ''' <summary>
    ''' SET1 to REPS3 hold the last save's three lines. autofill resets them to 0 first.
    ''' </summary>
    Dim SET1 As Integer
    Dim WEIGHT1 As Integer
    Dim REPS1 As Integer
    ''' <summary>
    ''' SET2 to REPS2 feed row two (TextBox4b, 5, 6) and SET3 to REPS3 feed row three (TextBox7b, 8,
    ''' 9); autofill fills the third group from the first record it reads.
    ''' </summary>
    Dim SET2 As Integer
    Dim WEIGHT2 As Integer
    Dim REPS2 As Integer
    Dim SET3 As Integer
    Dim WEIGHT3 As Integer
    Dim REPS3 As Integer


    ''' <summary>
    ''' Entry point: runs this sheet as the main form, so the message loop ends when this form
    ''' closes; hiding it after a save does not end it.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        System.Windows.Forms.Application.Run(New Lying_Dumbbell_Curls_Sheet)
    End Sub

    ''' <summary>
    ''' Opens a fresh WorkoutWizard each time. A wizard already held in formTracker.frmWorkoutWizard
    ''' is closed first and the shared reference replaced, so the reference always points at the
    ''' newest wizard.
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
    ''' Focus starts on row one's set number, so the first keypad presses land there.
    ''' </summary>
    Private Sub Lying_Dumbbell_Curls_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Digit key 1: appends "1" to whichever box has focus. Only one control holds focus, so at
    ''' most one branch below runs; with no box focused, the press only resets clrcounter. The
    ''' handlers for PictureBox2 to PictureBox10 repeat this for digits 2 to 9 and 0.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' A digit cancels a pending clear, so the next clear press empties only the focused box
        ' again.
        clrcounter = 0
        If Me.TextBox1.Focused = True Then
            ' Both operands are strings, so + joins them: "12" becomes "121", and an empty box
            ' becomes just "1".
            TextBox1.Text = TextBox1.Text + "1"
            ' The text is converted to a number for this test, which caps each box at 10000.
            ' Example: "1000" plus "1" gives 10001, which is over the cap, so the box starts over
            ' at "1". "1000" plus "0" gives 10000 and is kept.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = ("1")
            End If
            ' Converts the checked text to Integer so the mirror field matches what the box shows.
            textbox1Value = TextBox1.Text
        End If
        If Me.TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "1"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = ("1")
            End If
            textbox2Value = TextBox2.Text
        End If
        If Me.TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "1"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = ("1")
            End If
            textbox3Value = TextBox3.Text
        End If
        If Me.TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "1"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = ("1")
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If Me.TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "1"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = ("1")
            End If
            textbox5Value = TextBox5.Text
        End If
        If Me.TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "1"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = ("1")
            End If
            textbox6Value = TextBox6.Text
        End If
        If Me.TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "1"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = ("1")
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If Me.TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "1"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = ("1")
            End If
            textbox8Value = TextBox8.Text
        End If
        If Me.TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "1"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = ("1")
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit key 2: same append, cap and mirror steps as digit 1, with "2" as both the appended
    ''' digit and the restart value.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0
        If Me.TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "2"
            ' Example: "5000" plus "2" reads as 50002, over 10000, so the box is reset to "2"
            ' alone.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = ("2")
            End If
            textbox1Value = TextBox1.Text
        End If
        If Me.TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "2"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = ("2")
            End If
            textbox2Value = TextBox2.Text
        End If
        If Me.TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "2"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = ("2")
            End If
            textbox3Value = TextBox3.Text
        End If
        If Me.TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "2"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = ("2")
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If Me.TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "2"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = ("2")
            End If
            textbox5Value = TextBox5.Text
        End If
        If Me.TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "2"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = ("2")
            End If
            textbox6Value = TextBox6.Text
        End If
        If Me.TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "2"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = ("2")
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If Me.TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "2"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = ("2")
            End If
            textbox8Value = TextBox8.Text
        End If
        If Me.TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "2"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = ("2")
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit key 3: appends "3" to the focused box, restarts at "3" past 10000, and updates that
    ''' box's integer field.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0
        If Me.TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "3"
            ' Example: "999" plus "3" is 9993 and is kept; "9993" plus "3" is 99933, so the box
            ' becomes "3".
            If TextBox1.Text > 10000 Then
                TextBox1.Text = ("3")
            End If
            textbox1Value = TextBox1.Text
        End If
        If Me.TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "3"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = ("3")
            End If
            textbox2Value = TextBox2.Text
        End If
        If Me.TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "3"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = ("3")
            End If
            textbox3Value = TextBox3.Text
        End If
        If Me.TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "3"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = ("3")
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If Me.TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "3"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = ("3")
            End If
            textbox5Value = TextBox5.Text
        End If
        If Me.TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "3"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = ("3")
            End If
            textbox6Value = TextBox6.Text
        End If
        If Me.TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "3"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = ("3")
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If Me.TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "3"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = ("3")
            End If
            textbox8Value = TextBox8.Text
        End If
        If Me.TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "3"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = ("3")
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit key 4: works like the other digit keys; each box is checked in sheet order, but only
    ''' the focused one changes.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0
        If Me.TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "4"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = ("4")
            End If
            textbox1Value = TextBox1.Text


        End If
        If Me.TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "4"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = ("4")
            End If
            textbox2Value = TextBox2.Text


        End If
        If Me.TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "4"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = ("4")
            End If
            textbox3Value = TextBox3.Text


        End If
        If Me.TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "4"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = ("4")
            End If
            textbox4bValue = TextBox4b.Text


        End If
        If Me.TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "4"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = ("4")
            End If
            textbox5Value = TextBox5.Text


        End If
        If Me.TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "4"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = ("4")
            End If
            textbox6Value = TextBox6.Text


        End If
        If Me.TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "4"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = ("4")
            End If
            textbox7bValue = TextBox7b.Text


        End If
        If Me.TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "4"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = ("4")
            End If
            textbox8Value = TextBox8.Text


        End If
        If Me.TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "4"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = ("4")
            End If
            textbox9Value = TextBox9.Text


        End If


    End Sub

    ''' <summary>
    ''' Digit key 5: appends "5", restarts at "5" when the value would pass 10000, and copies the
    ''' result into the matching integer field.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0
        If Me.TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "5"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = ("5")
            End If
            textbox1Value = TextBox1.Text


        End If
        If Me.TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "5"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = ("5")
            End If
            textbox2Value = TextBox2.Text


        End If
        If Me.TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "5"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = ("5")
            End If
            textbox3Value = TextBox3.Text


        End If
        If Me.TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "5"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = ("5")
            End If
            textbox4bValue = TextBox4b.Text


        End If
        If Me.TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "5"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = ("5")
            End If
            textbox5Value = TextBox5.Text


        End If
        If Me.TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "5"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = ("5")
            End If
            textbox6Value = TextBox6.Text


        End If
        If Me.TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "5"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = ("5")
            End If
            textbox7bValue = TextBox7b.Text


        End If
        If Me.TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "5"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = ("5")
            End If
            textbox8Value = TextBox8.Text


        End If
        If Me.TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "5"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = ("5")
            End If
            textbox9Value = TextBox9.Text


        End If

    End Sub

    ''' <summary>
    ''' Digit key 6: same steps as the other digit keys. The cap test runs after the append, so the
    ''' value compared is the new one.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0
        If Me.TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "6"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = ("6")
            End If
            textbox1Value = TextBox1.Text


        End If
        If Me.TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "6"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = ("6")
            End If
            textbox2Value = TextBox2.Text


        End If
        If Me.TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "6"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = ("6")
            End If
            textbox3Value = TextBox3.Text


        End If
        If Me.TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "6"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = ("6")
            End If
            textbox4bValue = TextBox4b.Text


        End If
        If Me.TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "6"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = ("6")
            End If
            textbox5Value = TextBox5.Text


        End If
        If Me.TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "6"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = ("6")
            End If
            textbox6Value = TextBox6.Text


        End If
        If Me.TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "6"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = ("6")
            End If
            textbox7bValue = TextBox7b.Text


        End If
        If Me.TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "6"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = ("6")
            End If
            textbox8Value = TextBox8.Text


        End If
        If Me.TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "6"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = ("6")
            End If
            textbox9Value = TextBox9.Text


        End If

    End Sub

    ''' <summary>
    ''' Digit key 7: appends "7" to the focused box; for example, "1200" plus "7" is 12007, so the
    ''' box restarts at "7".
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0
        If Me.TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "7"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = ("7")
            End If
            textbox1Value = TextBox1.Text


        End If
        If Me.TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "7"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = ("7")
            End If
            textbox2Value = TextBox2.Text


        End If
        If Me.TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "7"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = ("7")
            End If
            textbox3Value = TextBox3.Text


        End If
        If Me.TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "7"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = ("7")
            End If
            textbox4bValue = TextBox4b.Text


        End If
        If Me.TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "7"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = ("7")
            End If
            textbox5Value = TextBox5.Text


        End If
        If Me.TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "7"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = ("7")
            End If
            textbox6Value = TextBox6.Text


        End If
        If Me.TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "7"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = ("7")
            End If
            textbox7bValue = TextBox7b.Text


        End If
        If Me.TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "7"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = ("7")
            End If
            textbox8Value = TextBox8.Text


        End If
        If Me.TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "7"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = ("7")
            End If
            textbox9Value = TextBox9.Text


        End If

    End Sub

    ''' <summary>
    ''' Digit key 8: same append, cap and mirror steps, restarting at "8".
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0
        If Me.TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "8"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = ("8")
            End If
            textbox1Value = TextBox1.Text


        End If
        If Me.TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "8"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = ("8")
            End If
            textbox2Value = TextBox2.Text


        End If
        If Me.TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "8"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = ("8")
            End If
            textbox3Value = TextBox3.Text


        End If
        If Me.TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "8"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = ("8")
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If Me.TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "8"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = ("8")
            End If
            textbox5Value = TextBox5.Text


        End If
        If Me.TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "8"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = ("8")
            End If
            textbox6Value = TextBox6.Text


        End If
        If Me.TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "8"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = ("8")
            End If
            textbox7bValue = TextBox7b.Text


        End If
        If Me.TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "8"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = ("8")
            End If
            textbox8Value = TextBox8.Text


        End If
        If Me.TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "8"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = ("8")
            End If
            textbox9Value = TextBox9.Text


        End If

    End Sub

    ''' <summary>
    ''' Digit key 9: same steps as the other digit keys, restarting at "9" past 10000.
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0
        If Me.TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "9"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = ("9")
            End If
            textbox1Value = TextBox1.Text
        End If
        If Me.TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "9"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = ("9")
            End If
            textbox2Value = TextBox2.Text
        End If
        If Me.TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "9"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = ("9")
            End If
            textbox3Value = TextBox3.Text
        End If
        If Me.TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "9"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = ("9")
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If Me.TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "9"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = ("9")
            End If
            textbox5Value = TextBox5.Text
        End If
        If Me.TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "9"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = ("9")
            End If
            textbox6Value = TextBox6.Text
        End If
        If Me.TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "9"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = ("9")
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If Me.TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "9"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = ("9")
            End If
            textbox8Value = TextBox8.Text
        End If
        If Me.TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "9"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = ("9")
            End If
            textbox9Value = TextBox9.Text
        End If

    End Sub

    ''' <summary>
    ''' Digit key 0. Appending a zero multiplies the value by ten, so this key reaches the cap
    ''' soonest: "1001" plus "0" is 10010, and the box is reset to "0".
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If Me.TextBox1.Focused = True Then
            ' A leading zero stays in the text: pressing 0 then 5 on an empty box shows "05",
            ' which converts to 5.
            TextBox1.Text = TextBox1.Text + "0"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = ("0")
            End If
            textbox1Value = TextBox1.Text
        End If
        If Me.TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "0"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = ("0")
            End If
            textbox2Value = TextBox2.Text
        End If
        If Me.TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "0"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = ("0")
            End If
            textbox3Value = TextBox3.Text
        End If
        If Me.TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "0"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = ("0")
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If Me.TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "0"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = ("0")
            End If
            textbox5Value = TextBox5.Text
        End If
        If Me.TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "0"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = ("0")
            End If
            textbox6Value = TextBox6.Text
        End If
        If Me.TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "0"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = ("0")
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If Me.TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "0"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = ("0")
            End If
            textbox8Value = TextBox8.Text
        End If
        If Me.TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "0"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = ("0")
            End If
            textbox9Value = TextBox9.Text
        End If

    End Sub

    ''' <summary>
    ''' Clear key with a two-press rule. The first press empties only the focused box and sets
    ''' clrcounter. A second press, with no digit or focus change in between, empties all nine boxes
    ''' and their fields and sends focus back to TextBox1.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        ' The full clear runs before the per-box checks, so it acts on the flag left by the
        ' previous press, not on this one.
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
            ' Focusing TextBox1 raises its GotFocus handler, which keeps clrcounter at 0. When
            ' TextBox1 then holds focus, its check below sets the flag to 1 again, so one more
            ' press clears the whole sheet again.
            TextBox1.Focus()
        End If
        If Me.TextBox1.Focused = True Then
            TextBox1.Text = ""
            textbox1Value = 0
            ' Setting the flag here lets the next press, at the top of this handler, clear every
            ' box.
            clrcounter = 1
        End If
        If Me.TextBox2.Focused = True Then
            TextBox2.Text = ""
            textbox2Value = 0
            clrcounter = 1
        End If
        If Me.TextBox3.Focused = True Then
            TextBox3.Text = ""
            textbox3Value = 0
            clrcounter = 1
        End If
        If Me.TextBox4b.Focused = True Then
            TextBox4b.Text = ""
            textbox4bValue = 0
            clrcounter = 1
        End If
        If Me.TextBox5.Focused = True Then
            TextBox5.Text = ""
            textbox5Value = 0
            clrcounter = 1
        End If
        If Me.TextBox6.Focused = True Then
            TextBox6.Text = ""
            textbox6Value = 0
            clrcounter = 1
        End If
        If Me.TextBox7b.Focused = True Then
            TextBox7b.Text = ""
            textbox7bValue = 0
            clrcounter = 1
        End If
        If Me.TextBox8.Focused = True Then
            TextBox8.Text = ""
            textbox8Value = 0
            clrcounter = 1
        End If
        If Me.TextBox9.Focused = True Then
            TextBox9.Text = ""
            textbox9Value = 0
            clrcounter = 1
        End If
    End Sub

    ''' <summary>
    ''' Each box's GotFocus resets the clear sequence, and the same handler follows for every box.
    ''' After switching boxes, a clear press empties only the newly focused box.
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
    ''' Next-field key: moves focus row by row through TextBox1, 2, 3, 4b, 5, 6, 7b, 8 and 9, then
    ''' from TextBox9 back to TextBox1.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' This local flag limits each press to one move. Without it, focusing TextBox2 would make
        ' the next check see TextBox2 as focused and move on again, cascading to the last box in a
        ' single press.
        Dim nextfieldcounter As Integer = 0
        If TextBox1.Focused = True And nextfieldcounter = 0 Then
            TextBox2.Focus()
            nextfieldcounter = 1
        End If
        If TextBox2.Focused = True And nextfieldcounter = 0 Then
            TextBox3.Focus()
            nextfieldcounter = 1
        End If
        If TextBox3.Focused = True And nextfieldcounter = 0 Then
            TextBox4b.Focus()
            nextfieldcounter = 1
        End If
        If TextBox4b.Focused = True And nextfieldcounter = 0 Then
            TextBox5.Focus()
            nextfieldcounter = 1
        End If
        If TextBox5.Focused = True And nextfieldcounter = 0 Then
            TextBox6.Focus()
            nextfieldcounter = 1
        End If
        If TextBox6.Focused = True And nextfieldcounter = 0 Then
            TextBox7b.Focus()
            nextfieldcounter = 1
        End If
        If TextBox7b.Focused = True And nextfieldcounter = 0 Then
            TextBox8.Focus()
            nextfieldcounter = 1
        End If
        If TextBox8.Focused = True And nextfieldcounter = 0 Then
            TextBox9.Focus()
            nextfieldcounter = 1
        End If
        ' The wrap to TextBox1 is checked last, and the flag stops it from firing after any
        ' earlier move in the same press.
        If TextBox9.Focused = True And nextfieldcounter = 0 Then
            TextBox1.Focus()
            nextfieldcounter = 1
        End If
    End Sub

    ''' <summary>
    ''' Save key. Fills blank boxes with zero and reads the nine boxes into three rows. Inserts each
    ''' row as its own record, then asks whether more sets follow. Either empties the sheet for more
    ''' entry or empties it and hides the form.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        'This is the 'Save' button. It will retrieve and save the data.
        If savecounter = 0 Then
            ' Set before any work, so a second click while it is 1 skips the whole save.
            savecounter = 1
            ' Blank boxes get the text "0" (the integer 0 is converted on assignment), so the
            ' Integer conversions below always find a number. A fully blank row is still saved, as
            ' 0, 0, 0.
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

            ' The boxes are read again here rather than trusting the mirror fields, because
            ' autofill writes the text without updating those fields.
            textbox1Value = TextBox1.Text
            textbox2Value = TextBox2.Text
            textbox3Value = TextBox3.Text
            textbox4bValue = TextBox4b.Text
            textbox5Value = TextBox5.Text
            textbox6Value = TextBox6.Text
            textbox7bValue = TextBox7b.Text
            textbox8Value = TextBox8.Text
            textbox9Value = TextBox9.Text
            ' TextBox1, 2 and 3 become the first insert's set number, weight and reps; TextBox4b,
            ' 5 and 6 the second; TextBox7b, 8 and 9 the third.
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
            ' Date.Today has no time part, so every save on the same day gets the same date value.
            ' autofill tells those saves apart by exercise_id.
            workout_date = Date.Today
            ' Every row is written with this one fixed user name; autofill does not filter on
            ' user_name, so it reads rows of any user.
            user_name = "xxx"
            ' autofill finds rows only by this exercise name, so the text here and in autofill
            ' must match exactly.
            thisexercise = "Lying Dumbbell Curls"
            Dim connection As SqlCeConnection = Nothing
            Try
                ' Opens the database file at this device path; autofill builds its own connection
                ' to the same file.
                connection = New SqlCeConnection _
                   ("Data Source =\My Documents\pww_dbase.sdf")
                ' All three commands come from one connection, which is opened once, just before
                ' the first insert, and used by the other two.
                Dim cmd As SqlCeCommand = connection.CreateCommand
                Dim cmd2 As SqlCeCommand = connection.CreateCommand
                Dim cmd3 As SqlCeCommand = connection.CreateCommand
                'SET 1
                cmd.CommandText = "Insert Into workout_ppc" _
                  & "(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                ' The ? markers are bound by position, so the parameters must be added in the same
                ' order as the column list; their names only serve to set the values below.
                cmd.Parameters.Add(New SqlCeParameter _
                   ("user_name", SqlDbType.NChar, 30))
                cmd.Parameters.Add(New SqlCeParameter _
                  ("date", SqlDbType.DateTime))
                ' exercise is an NChar of width 35 here and in autofill's filter, so the name is
                ' bound the same way when saving and when searching.
                cmd.Parameters.Add(New SqlCeParameter _
               ("exercise", SqlDbType.NChar, 35))
                cmd.Parameters.Add(New SqlCeParameter _
             ("set_number", SqlDbType.Int))
                cmd.Parameters.Add(New SqlCeParameter _
             ("weight", SqlDbType.Int))
                cmd.Parameters.Add(New SqlCeParameter _
             ("reps", SqlDbType.Int))
                cmd.Parameters("user_name").Value = user_name
                cmd.Parameters("date").Value = workout_date
                cmd.Parameters("exercise").Value = thisexercise
                cmd.Parameters("set_number").Value = exSet1
                cmd.Parameters("weight").Value = exWeight1
                cmd.Parameters("reps").Value = exReps1
                ' Open comes after the first command is built and before its first execution; cmd2
                ' and cmd3 then run on this open connection.
                connection.Open()
                ' Each insert stands on its own, with no transaction around the three, so an
                ' exception in the second or third leaves the earlier rows in the table.
                cmd.ExecuteNonQuery()
                'SET 2
                cmd2.CommandText = "Insert Into workout_ppc" _
                      & "(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                cmd2.Parameters.Add(New SqlCeParameter _
                   ("user_name", SqlDbType.NChar, 30))
                cmd2.Parameters.Add(New SqlCeParameter _
                  ("date", SqlDbType.DateTime))
                cmd2.Parameters.Add(New SqlCeParameter _
               ("exercise", SqlDbType.NChar, 35))
                cmd2.Parameters.Add(New SqlCeParameter _
             ("set_number", SqlDbType.Int))
                cmd2.Parameters.Add(New SqlCeParameter _
             ("weight", SqlDbType.Int))
                cmd2.Parameters.Add(New SqlCeParameter _
             ("reps", SqlDbType.Int))
                cmd2.Parameters("user_name").Value = user_name
                cmd2.Parameters("date").Value = workout_date
                cmd2.Parameters("exercise").Value = thisexercise
                cmd2.Parameters("set_number").Value = exSet2
                cmd2.Parameters("weight").Value = exWeight2
                cmd2.Parameters("reps").Value = exReps2
                ' Row two uses the same column list and parameter layout as row one, with exSet2,
                ' exWeight2 and exReps2.
                cmd2.ExecuteNonQuery()


                ' Row three is inserted last, which matters to autofill: it fills its slots in
                ' reverse read order.
                cmd3.CommandText = "Insert Into workout_ppc" _
                & "(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                cmd3.Parameters.Add(New SqlCeParameter _
                   ("user_name", SqlDbType.NChar, 30))
                cmd3.Parameters.Add(New SqlCeParameter _
                  ("date", SqlDbType.DateTime))
                cmd3.Parameters.Add(New SqlCeParameter _
               ("exercise", SqlDbType.NChar, 35))
                cmd3.Parameters.Add(New SqlCeParameter _
             ("set_number", SqlDbType.Int))
                cmd3.Parameters.Add(New SqlCeParameter _
             ("weight", SqlDbType.Int))
                cmd3.Parameters.Add(New SqlCeParameter _
             ("reps", SqlDbType.Int))
                cmd3.Parameters("user_name").Value = user_name
                cmd3.Parameters("date").Value = workout_date
                cmd3.Parameters("exercise").Value = thisexercise
                cmd3.Parameters("set_number").Value = exSet3
                cmd3.Parameters("weight").Value = exWeight3
                cmd3.Parameters("reps").Value = exReps3
                cmd3.ExecuteNonQuery()

            Catch ex As SqlCeException
                ' On a database error the message shows the error text. The sheet stays as it was,
                ' with former blanks now showing 0. savecounter is cleared so save can be pressed
                ' again.
                MsgBox("Your " & thisexercise & " sets could not be saved. " & ex.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                savecounter = 0
                Exit Sub
            Finally
                ' Ensure the Connection gets closed, even if an error occurs.
                If connection.State = ConnectionState.Open Then
                    connection.Close()
                End If
            End Try

            ' A SqlCeException is reported above and ends the save with the sheet kept, so this
            ' message appears only after all three inserts ran.
            Dim sheetAnswer As MsgBoxResult
            ' MsgBoxStyle.YesNo returns only Yes or No; both branches below empty the sheet and
            ' its fields, and only No hides the form.
            sheetAnswer = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")
            If sheetAnswer = MsgBoxResult.Yes Then
                'set buttons to unchecked and textboxes to blank, textboxvalue to 0;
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
                ' Setting CheckState to 0 (unchecked) raises CheckStateChanged when the box was
                ' checked. That handler then takes its clearing branch and puts checkboxcounter
                ' back to 0, so the next tick autofills again.
                CheckBox1.CheckState = 0
                ' Focus goes back to row one so the next keypad presses start a new entry.
                TextBox1.Focus()
            End If
            ' Same clearing as the Yes branch; the box is unchecked for the same reason, so the
            ' sheet is blank and the counter reset if the form is shown again.
            If sheetAnswer = MsgBoxResult.No Then
                'set buttons to unchecked and textboxes to blank, textboxvalue to 0; then close.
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
                CheckBox1.CheckState = 0
                ' The form is hidden, not closed, so its fields and counters keep their values if
                ' it is shown again, and Application.Run keeps running.
                Me.Hide()
            End If
            ' Reached after either answer, so the next save click is accepted.
            savecounter = 0

        End If
    End Sub

    ''' <summary>
    ''' The first change of the check box loads the last save through autofill, the next empties all
    ''' nine boxes and their fields, and so on in turn. checkboxcounter decides which happens.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged

        ' A check-state change made from code, such as the unchecking done after a save, also
        ' passes through here and advances the counter.
        If checkboxcounter = 0 Then
            autofill()
            checkboxcounter = checkboxcounter + 1
        Else
            ' The clearing branch empties the boxes and zeroes the mirror fields, removing what
            ' autofill showed.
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
            ' Resetting here makes the following change run autofill again.
            checkboxcounter = 0
        End If
    End Sub

    ''' <summary>
    ''' Loads the three lines of the last save for this exercise into the three rows of the
    ''' sheet, showing zeros as empty boxes.
    ''' </summary>
    Sub autofill()

        ' i counts rows read, starting at 1. It picks the slot for each row, and if it is still 1
        ' after the loop, no row was found.
        Dim i As Integer = 1
        Dim lastDate As Date
        ' Must match the name the save handler writes, or the query below returns no rows.
        thisexercise = "Lying Dumbbell Curls"
        ' Slots are zeroed first, so any slot that gets no row ends up as an empty box below.
        SET1 = 0 : WEIGHT1 = 0 : REPS1 = 0
        SET2 = 0 : WEIGHT2 = 0 : REPS2 = 0
        SET3 = 0 : WEIGHT3 = 0 : REPS3 = 0
        ' The boxes are emptied, but the textbox*Value fields are not changed anywhere in this
        ' method; save reads the text itself.
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""

        Dim MyConnection As SqlCeConnection
        ' This connection lives only for this call and is closed right after the reader.
        MyConnection = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        MyConnection.Open()

        ' Rows saved blank (0, 0, 0) are read too. Sorting by newest date first, then by newest
        ' row, puts the latest save's rows first, its third line first.
        Dim SelectSQL As String = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "

        ' The one ? is the exercise name, bound by position from the parameter added below.
        SelectSQL = SelectSQL & "(exercise = ?"
        SelectSQL = SelectSQL & ")  " _
                & "ORDER BY date DESC,exercise_id DESC"


        Dim MyCommand As New SqlCeCommand(SelectSQL, MyConnection)
        ' Add returns the new parameter, so its Value is set on the same line.
        MyCommand.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35)).Value = thisexercise

        Dim updateReader As SqlCeDataReader
        updateReader = MyCommand.ExecuteReader

        ' Only the first three rows of the latest day fill slots, the third slot first; reading
        ' stops at an earlier day, so a slot that gets no row stays zero. If the latest day has
        ' more, for example from two saves that day, only the last save shows.
        While updateReader.Read
            ' The first row's date becomes the day to load. Saves store Date.Today, so all rows
            ' saved that day compare equal to it.
            If i = 1 Then lastDate = updateReader.Item("date")
            If updateReader.Item("date") <> lastDate Then Exit While
            ' Example: a save inserts rows one, two and three, and they are read newest first as
            ' three, two, one. i = 1 fills the third slot, i = 2 the second and i = 3 the first,
            ' so each row returns to the row it was typed in.
            If i = 3 Then
                SET1 = updateReader.Item("set_number")
                WEIGHT1 = updateReader.Item("weight")
                REPS1 = updateReader.Item("reps")
            ElseIf i = 2 Then
                SET2 = updateReader.Item("set_number")
                WEIGHT2 = updateReader.Item("weight")
                REPS2 = updateReader.Item("reps")
            ElseIf i = 1 Then
                SET3 = updateReader.Item("set_number")
                WEIGHT3 = updateReader.Item("weight")
                REPS3 = updateReader.Item("reps")
            End If
            ' Past the third row of the same day, i keeps growing, but no slot is filled.
            i = i + 1
        End While
        ' The reader is closed before the connection it reads from.
        updateReader.Close()
        MyConnection.Close()


        ' i is still 1 when no row was read.
        If i = 1 Then
            ' Only a notice: the code below still runs, and since every slot is zero, all nine
            ' boxes stay empty.
            MsgBox("Sorry, There are no entries to display for this exercise.", , "Workout Wizard")
        End If
        ' The integer becomes text, and the text is then compared as a number. A slot of 0 shows
        ' as an empty box, so a row saved blank comes back blank, and so does a value really
        ' entered as 0.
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


        ' Row two: TextBox4b, 5 and 6 show SET2, WEIGHT2 and REPS2 under the same zero-to-empty
        ' rule.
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


        ' Row three, filled from the first record read, follows the same rule.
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
