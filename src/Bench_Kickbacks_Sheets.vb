''' <summary>
''' Backs a form for entering and saving three sets of one exercise. Each set is a set number, a
''' weight and a reps count, held in nine text boxes laid out three per set: TextBox1 to 3,
''' TextBox4b to 6, and TextBox7b to 9. Image buttons act as an on-screen keypad: digit buttons
''' append to whichever box has focus, one button moves focus to the next box, one clears, and one
''' saves the nine values as three rows through SQL Server CE. A check box loads the newest saved
''' rows of this exercise into the boxes and clears them when toggled again. Every handler keeps the
''' boxes and the textboxNValue fields in step, while clrcounter, savecounter and checkboxcounter
''' carry state from one click to the next.
''' </summary>
Public Class Bench_Kickbacks_Sheets

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Integer copies of the nine boxes, one per box and named after it. Every handler that writes
    ''' a box also writes its copy, and a blanked box sets its copy to 0.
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
    ''' 1 only right after a clear press that blanked a focused box. Digit presses and focus changes
    ''' set it back to 0, so a second clear press counts only when it comes straight after the
    ''' first.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' 1 while a save is running and back to 0 when it ends or the database reports an error. A
    ''' save click arriving while it is 1 does nothing.
    ''' </summary>
    Dim savecounter As Integer = 0
    Dim user_name As String
    ''' <summary>
    ''' Set to Date.Today at save time, so its time part is midnight and every save made on one day
    ''' stores the same date value.
    ''' </summary>
    Dim workout_date As Date
    ''' <summary>
    ''' Exercise name written to each saved row and used by autofill to select rows.
    ''' </summary>
    Dim thisexercise As String
    ''' <summary>
    ''' Values taken from the boxes at save time, one line per set in top-to-bottom order, and bound
    ''' to the three insert commands.
    ''' </summary>
    Dim exSet1, exWeight1, exReps1 As Integer
    Dim exSet2, exWeight2, exReps2 As Integer
    Dim exSet3, exWeight3, exReps3 As Integer
    ''' <summary>
    ''' 0 when the boxes were last cleared through the check box and 1 after it filled them. Each
    ''' check-state change flips it, and CheckBox1_CheckStateChanged relies on it instead of reading
    ''' CheckState.
    ''' </summary>
    Dim checkboxcounter As Integer = 0
    ''' <summary>
    ''' Values read back by autofill, one line per box row. Each starts at 0 and stays 0 when no row
    ''' is found for it.
    ''' </summary>
    Dim SET1, WEIGHT1, REPS1 As Integer
    Dim SET2, WEIGHT2, REPS2 As Integer
    Dim SET3, WEIGHT3, REPS3 As Integer

    Public Shared Sub Main()
        ' Runs the message loop with a new instance of this form as the main form, so the program
        ' lasts as long as that form.
        Application.Run(New Bench_Kickbacks_Sheets())
    End Sub 'Main

    ''' <summary>
    ''' Keeps a single wizard form in the reference held by formTracker. An existing instance is
    ''' closed and replaced by a new one before it is shown, so each click gives a fresh form.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else
            formTracker.frmWorkoutWizard.Close()         'Close it
            formTracker.frmWorkoutWizard = New WorkoutWizard

        End If
        formTracker.frmWorkoutWizard.Show()

    End Sub

    ''' <summary>
    ''' Gives TextBox1 the focus so the first keypad press lands in the top-left box.
    ''' </summary>
    Private Sub Bench_Kickbacks_Sheets_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        TextBox1.Focus()

    End Sub

    ''' <summary>
    ''' Keypad digit 1. It appends "1" to the focused box, restarts the box at "1" when the result
    ''' passes 10000, and updates that box's integer copy. A click with no box focused changes
    ''' nothing but clrcounter.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click


        ' Any digit press ends a pending double clear, so a clear press after a digit again blanks
        ' only the focused box.
        clrcounter = 0
        ' An image click leaves focus on the text box, so Focused names the box the user was
        ' typing in. The nine checks are independent, but only one box can hold focus.
        If TextBox1.Focused = True Then

            TextBox1.Text = TextBox1.Text & "1"
            ' The text is compared as a number. For example, "1234" & "1" gives 12341, which is
            ' over 10000, so the box restarts at "1". "999" & "1" gives 9991 and is kept.
            If TextBox1.Text > 10000 Then

                TextBox1.Text = "1"
            End If

            ' Converts the text to Integer, so leading zeros drop out: "01" becomes 1.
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
    ''' Keypad digit 2, with the same append and restart rule. For example, "5001" &amp; "2" gives
    ''' 50012, which is over 10000, so the box restarts at "2".
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click


        clrcounter = 0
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
    ''' Keypad digit 3. For example, "12" &amp; "3" gives 123, which stays below the limit, and the
    ''' copy becomes 123.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click

        clrcounter = 0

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
    ''' Keypad digit 4. For example, "2000" &amp; "4" gives 20004, which is over 10000, so the box
    ''' restarts at "4".
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click

        clrcounter = 0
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
    ''' Keypad digit 5. For example, "999" &amp; "5" gives 9995, which is kept.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click

        clrcounter = 0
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
    ''' Keypad digit 6. For example, an empty box &amp; "6" gives "6", and the copy becomes 6.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click

        clrcounter = 0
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
    ''' Keypad digit 7. For example, "8000" &amp; "7" gives 80007, which is over 10000, so the box
    ''' restarts at "7".
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click

        clrcounter = 0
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
    ''' Keypad digit 8. For example, "1" &amp; "8" gives 18.
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click

        clrcounter = 0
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
    ''' Keypad digit 9. For example, "1111" &amp; "9" gives 11119, which is over 10000, so the box
    ''' restarts at "9".
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click

        clrcounter = 0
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
    ''' Keypad digit 0. For example, "1000" &amp; "0" gives 10000, which is not over the limit and
    ''' is kept. "10000" &amp; "0" gives 100000, so the box restarts at "0".
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click

        clrcounter = 0
        If TextBox1.Focused = True Then

            TextBox1.Text = TextBox1.Text & "0"
            ' Because the test is strictly greater than 10000, 10000 is the largest value a box
            ' can keep.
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

    ''' <summary>
    ''' Clear button. The first press blanks the focused box and zeroes its copy. A second press
    ''' with no digit or focus change in between blanks all nine boxes. For example, a press in
    ''' TextBox5 clears only that box, and a repeat press then clears every box.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click

        ' clrcounter is 1 only when the previous press was a clear in a focused box, so this
        ' branch is the second press of a pair.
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
            ' After the full clear TextBox1 holds focus, so the TextBox1 check below blanks it
            ' again and sets clrcounter back to 1. A further clear press therefore clears all nine
            ' boxes again.
            TextBox1.Focus()

        End If
        ' Each check blanks the box only if it holds focus and marks that a first clear has
        ' happened. clrcounter stays 0 when no box is focused.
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
    ''' Moving focus to a box cancels a pending double clear, so two clear presses in different
    ''' boxes each clear only their own box.
    ''' </summary>
    Private Sub TextBox1_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus

        clrcounter = 0

    End Sub

    ''' <summary>
    ''' Resets the pending double clear when TextBox2 gains focus, as for TextBox1.
    ''' </summary>
    Private Sub TextBox2_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus

        clrcounter = 0

    End Sub

    ''' <summary>
    ''' Resets the pending double clear when TextBox3 gains focus.
    ''' </summary>
    Private Sub TextBox3_focued(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.GotFocus

        clrcounter = 0

    End Sub
    ''' <summary>
    ''' Resets the pending double clear when TextBox4b gains focus.
    ''' </summary>
    Private Sub TextBox4b_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4b.GotFocus

        clrcounter = 0

    End Sub


    ''' <summary>
    ''' Resets the pending double clear when TextBox5 gains focus.
    ''' </summary>
    Private Sub TextBox5_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.GotFocus

        clrcounter = 0

    End Sub

    ''' <summary>
    ''' Resets the pending double clear when TextBox6 gains focus.
    ''' </summary>
    Private Sub TextBox6_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox6.GotFocus

        clrcounter = 0

    End Sub

    ''' <summary>
    ''' Resets the pending double clear when TextBox7b gains focus.
    ''' </summary>
    Private Sub TextBox7b_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox7b.GotFocus

        clrcounter = 0

    End Sub


    ''' <summary>
    ''' Resets the pending double clear when TextBox8 gains focus.
    ''' </summary>
    Private Sub TextBox8_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox8.GotFocus

        clrcounter = 0

    End Sub

    ''' <summary>
    ''' Resets the pending double clear when TextBox9 gains focus.
    ''' </summary>
    Private Sub TextBox9_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox9.GotFocus

        clrcounter = 0

    End Sub


    ''' <summary>
    ''' Next button. It moves focus one box forward in reading order, 1, 2, 3, 4b, 5, 6, 7b, 8, 9,
    ''' and wraps from TextBox9 back to TextBox1.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click

        ' Each Focus call changes which box reports Focused, so without this flag the later checks
        ' would keep moving focus. For example, from TextBox1 focus would run on through TextBox2
        ' and beyond in one click. Once set, the flag stops every later check.
        Dim nextin As Integer = 0
        If TextBox1.Focused = True And nextin = 0 Then
            TextBox2.Focus()
            nextin = 1
        End If
        If TextBox2.Focused = True And nextin = 0 Then
            TextBox3.Focus()
            nextin = 1
        End If
        If TextBox3.Focused = True And nextin = 0 Then
            TextBox4b.Focus()
            nextin = 1
        End If
        If TextBox4b.Focused = True And nextin = 0 Then
            TextBox5.Focus()
            nextin = 1
        End If


        If TextBox5.Focused = True And nextin = 0 Then
            TextBox6.Focus()
            nextin = 1
        End If
        If TextBox6.Focused = True And nextin = 0 Then
            TextBox7b.Focus()
            nextin = 1
        End If
        If TextBox7b.Focused = True And nextin = 0 Then
            TextBox8.Focus()
            nextin = 1
        End If
        If TextBox8.Focused = True And nextin = 0 Then
            TextBox9.Focus()
            nextin = 1
        End If
        ' Wraps to the first box. This check comes last, so focus moved here by an earlier check
        ' in this click is blocked by nextin.
        If TextBox9.Focused = True And nextin = 0 Then
            TextBox1.Focus()
            nextin = 1
        End If


    End Sub

    ''' <summary>
    ''' Save button. It turns blank boxes into 0, copies the nine values into three set records, and
    ''' inserts them as three rows for today. It then asks whether more sets follow, clears the
    ''' form, and either stays open or hides.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        Dim response As MsgBoxResult
        Dim conn As SqlServerCe.SqlCeConnection
        ' Guards against a second save starting while this one has not finished.
        If savecounter = 0 Then
            savecounter = 1
            ' Blank boxes become "0" so the Integer conversions below succeed. A set row left
            ' empty is therefore still stored, as set 0, weight 0 and reps 0, which autofill later
            ' shows as blanks again.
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


            ' Converts each box's text to Integer, taking any value typed since the last keypad
            ' update.
            textbox1Value = TextBox1.Text
            textbox2Value = TextBox2.Text
            textbox3Value = TextBox3.Text
            textbox4bValue = TextBox4b.Text
            textbox5Value = TextBox5.Text
            textbox6Value = TextBox6.Text
            textbox7bValue = TextBox7b.Text
            textbox8Value = TextBox8.Text
            textbox9Value = TextBox9.Text

            ' Each box row maps to one set: the top row is set 1, the middle row set 2 and the
            ' bottom row set 3. Each row holds its set number, weight and reps.
            exSet1 = textbox1Value
            exWeight1 = textbox2Value
            exReps1 = textbox3Value
            exSet2 = textbox4bValue
            exWeight2 = textbox5Value        'numeric so split out
            exReps2 = textbox6Value
            exSet3 = textbox7bValue
            exWeight3 = textbox8Value        'numeric so split out
            exReps3 = textbox9Value
            exSet1 = textbox1Value
            exWeight1 = textbox2Value
            exReps1 = textbox3Value
            exSet2 = textbox4bValue
            exWeight2 = textbox5Value        'numeric so split out
            exReps2 = textbox6Value
            exSet3 = textbox7bValue
            exWeight3 = textbox8Value        'numeric so split out
            exReps3 = textbox9Value

            workout_date = Date.Today

            'Set connection type and point to location of db. Use name defined on dsn
            Dim thisdate As Date = workout_date      ' so it can be changed in workout loop
            user_name = "xxx"
            ' thisexercise is the value stored in the exercise column and the key autofill filters
            ' on.
            thisexercise = "Bench Kickbacks" 'circuit 1 so static for now

            conn = Nothing
            Try
                ' Failures raised by SQL Server CE from here on are caught below. The connection
                ' is opened only just before the first insert.
                conn = New SqlServerCe.SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
                'Insert the data relating to the first set
                Dim SetCommand_1 As SqlServerCe.SqlCeCommand = conn.CreateCommand()
                Dim SetCommand_2 As SqlServerCe.SqlCeCommand = conn.CreateCommand()
                Dim SetCommand_3 As SqlServerCe.SqlCeCommand = conn.CreateCommand()

                ' The ? markers are positional, so parameters must be added in the same order as
                ' the column list. The names are used only to set values below.
                SetCommand_1.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                SetCommand_1.Parameters.Add(New SqlServerCe.SqlCeParameter("user_name", SqlDbType.NChar, 30))  'name, type, size
                SetCommand_1.Parameters.Add(New SqlServerCe.SqlCeParameter("date", SqlDbType.DateTime))
                SetCommand_1.Parameters.Add(New SqlServerCe.SqlCeParameter("exercise", SqlDbType.NChar, 35))
                SetCommand_1.Parameters.Add(New SqlServerCe.SqlCeParameter("set_number", SqlDbType.Int))
                SetCommand_1.Parameters.Add(New SqlServerCe.SqlCeParameter("weight", SqlDbType.Int))
                SetCommand_1.Parameters.Add(New SqlServerCe.SqlCeParameter("reps", SqlDbType.Int))
                SetCommand_1.Parameters("user_name").Value = user_name
                SetCommand_1.Parameters("date").Value = workout_date    'Whole Date is accepted into a query
                SetCommand_1.Parameters("exercise").Value = thisexercise
                SetCommand_1.Parameters("set_number").Value = exSet1
                SetCommand_1.Parameters("weight").Value = exWeight1
                SetCommand_1.Parameters("reps").Value = exReps1
                ' Opened once. The second and third commands run on this same open connection, so
                ' it must stay open until the third insert finishes.
                conn.Open()
                ' Sets are inserted in the order 1, 2, 3. Autofill orders by exercise_id
                ' descending and expects this order to come back reversed.
                SetCommand_1.ExecuteNonQuery()
                'Insert the data relating to the second set
                SetCommand_2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                SetCommand_2.Parameters.Add(New SqlServerCe.SqlCeParameter("user_name", SqlDbType.NChar, 30))  'name, type, size
                SetCommand_2.Parameters.Add(New SqlServerCe.SqlCeParameter("date", SqlDbType.DateTime))
                SetCommand_2.Parameters.Add(New SqlServerCe.SqlCeParameter("exercise", SqlDbType.NChar, 35))
                SetCommand_2.Parameters.Add(New SqlServerCe.SqlCeParameter("set_number", SqlDbType.Int))
                SetCommand_2.Parameters.Add(New SqlServerCe.SqlCeParameter("weight", SqlDbType.Int))
                SetCommand_2.Parameters.Add(New SqlServerCe.SqlCeParameter("reps", SqlDbType.Int))
                SetCommand_2.Parameters("user_name").Value = user_name
                SetCommand_2.Parameters("date").Value = workout_date    'Whole Date is accepted into a query
                SetCommand_2.Parameters("exercise").Value = thisexercise
                SetCommand_2.Parameters("set_number").Value = exSet2
                SetCommand_2.Parameters("weight").Value = exWeight2
                SetCommand_2.Parameters("reps").Value = exReps2
                ' Runs only if the first insert succeeded, because an exception jumps straight to
                ' Catch and skips the remaining inserts.
                SetCommand_2.ExecuteNonQuery()


                'Insert the data relating to the third set
                SetCommand_3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                SetCommand_3.Parameters.Add(New SqlServerCe.SqlCeParameter("user_name", SqlDbType.NChar, 30))  'name, type, size
                SetCommand_3.Parameters.Add(New SqlServerCe.SqlCeParameter("date", SqlDbType.DateTime))
                SetCommand_3.Parameters.Add(New SqlServerCe.SqlCeParameter("exercise", SqlDbType.NChar, 35))
                SetCommand_3.Parameters.Add(New SqlServerCe.SqlCeParameter("set_number", SqlDbType.Int))
                SetCommand_3.Parameters.Add(New SqlServerCe.SqlCeParameter("weight", SqlDbType.Int))
                SetCommand_3.Parameters.Add(New SqlServerCe.SqlCeParameter("reps", SqlDbType.Int))
                SetCommand_3.Parameters("user_name").Value = user_name
                SetCommand_3.Parameters("date").Value = workout_date    'Whole Date is accepted into a query
                SetCommand_3.Parameters("exercise").Value = thisexercise
                SetCommand_3.Parameters("set_number").Value = exSet3
                SetCommand_3.Parameters("weight").Value = exWeight3
                SetCommand_3.Parameters("reps").Value = exReps3
                ' The third set is the last row written for this save, so autofill reads it first.
                SetCommand_3.ExecuteNonQuery()

            Catch exp As SqlServerCe.SqlCeException
                ' Shows the database error and resets savecounter so the user can press save
                ' again. The boxes are left as they are, including any blanks already turned into
                ' 0.
                MsgBox("Your " & thisexercise & " sets could not be saved. " & exp.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                savecounter = 0
                Exit Sub
            Finally
                ' Runs after success and after the Catch's Exit Sub alike, so an open connection
                ' is closed on both paths.
                If conn.State = ConnectionState.Open Then
                    conn.Close()
                End If
            End Try
            ' Reached only when all three inserts completed without an exception.
            response = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")

            ' Yes clears the boxes for another round of sets on the same form and returns focus to
            ' the first box.
            If response = MsgBoxResult.Yes Then                                             ' User chose yes.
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
                ' If autofill had checked the box, unchecking raises CheckStateChanged, whose
                ' clear branch runs and resets checkboxcounter to 0. If the box was already
                ' unchecked, no event fires and the counter is already 0.
                CheckBox1.CheckState = CheckState.Unchecked
                TextBox1.Focus()
            End If
            ' No gives the same reset as Yes and then hides the form instead of refocusing it.
            If response = MsgBoxResult.No Then                                              ' User chose no.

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
            ' Re-enables the save button once the question has been answered.
            savecounter = 0
        End If

    End Sub

    ''' <summary>
    ''' The check box alternates between fill and clear. The first change runs autofill, and the
    ''' next change blanks all boxes. For example, check gives autofill and a counter of 1, and
    ''' uncheck then clears and sets the counter back to 0.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        ' The counter, not CheckState, picks the branch, so the two stay matched only while every
        ' state change passes through this handler.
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
    ''' Loads the most recent saved sets for this exercise into the nine fields. At most the first
    ''' three rows of the newest date are used.
    ''' </summary>
    Public Sub autofill()
        Dim Cmd As SqlServerCe.SqlCeCommand
        Dim Sqlconnect As SqlServerCe.SqlCeConnection
        Dim dr As SqlServerCe.SqlCeDataReader
        Dim SQLquery As String
        ' Number of the row about to be read, starting at 1. It still being 1 after the loop means
        ' no row was read.
        Dim counter As Integer = 1

        thisexercise = "Bench Kickbacks"
        ' Starting from zeros means any box row with no matching saved row ends up blank. For
        ' example, if the newest date has only two rows, SET1, WEIGHT1 and REPS1 stay 0 and the
        ' top row is shown empty.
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

        ' A separate connection from the save button's, opened here and closed after the reader is
        ' done.
        Sqlconnect = New SqlServerCe.SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        Sqlconnect.Open()

        ' Rows come newest date first, then newest row first. Saves on the same day share one
        ' date, so exercise_id keeps them apart. Example: two same-day saves of sets 1, 2, 3 come
        ' back as 3, 2, 1 of the second save, then 3, 2, 1 of the first. The 0/0/0 rows that the
        ' save stores for blank rows are read too.
        SQLquery = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        SQLquery = SQLquery & "(exercise = ?"
        SQLquery = SQLquery & ")  ORDER BY date DESC,exercise_id DESC"

        Cmd = New SqlServerCe.SqlCeCommand(SQLquery, Sqlconnect)
        ' Bound by position to the single ? marker in the query.
        Cmd.Parameters.Add(New SqlServerCe.SqlCeParameter("exercise", SqlDbType.NVarChar, 35))
        Cmd.Parameters("exercise").Value = thisexercise
        dr = Cmd.ExecuteReader()
        ' Date of the first row read. Every later row is compared with it to stay within the
        ' newest date.
        Dim lastDate As Date
        While dr.Read()

            ' Only the first three rows of the newest date are kept. Later rows of that date are
            ' read and skipped, and a row of an earlier date ends the loop.
            If counter > 1 AndAlso CDate(dr.Item("date")) <> lastDate Then Exit While
            ' Rows arrive newest first, so the first row fills the bottom box row, the second the
            ' middle and the third the top. For example, sets saved as 1, 2, 3 come back as 3, 2,
            ' 1 and land in their original rows.
            If counter = 3 Then
                SET1 = dr.Item("set_number")
                WEIGHT1 = dr.Item("weight")
                REPS1 = dr.Item("reps")
            ElseIf counter = 2 Then
                SET2 = dr.Item("set_number")
                WEIGHT2 = dr.Item("weight")
                REPS2 = dr.Item("reps")
            ElseIf counter = 1 Then
                ' Only the first row sets lastDate, so every later row is compared with the newest
                ' date.
                lastDate = CDate(dr.Item("date"))
                SET3 = dr.Item("set_number")
                WEIGHT3 = dr.Item("weight")
                REPS3 = dr.Item("reps")
            End If

            ' Counts rows past 3 as well, so the date check above keeps applying to later rows of
            ' the newest date until a different date appears.
            counter = counter + 1
        End While
        ' The reader is closed before its connection, since it reads through that connection.
        dr.Close()
        Sqlconnect.Close()

        ' The message is shown only when no row has been read.
        If counter = 1 Then
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
        End If

        ' Each value is written as text and then compared with 0 as a number. Zeros, whether from
        ' the reset above or from stored 0/0/0 rows, are shown as blank boxes.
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

        ' Middle row: set 2 values, filled from the second row read.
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

        ' Bottom row: set 3 values, filled from the first row read, which is the newest.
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
