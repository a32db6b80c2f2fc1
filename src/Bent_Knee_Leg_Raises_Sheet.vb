' Runs a data-entry sheet for one exercise, where nine text boxes form three rows of set number,
' weight and reps, filled from an on-screen keypad of picture boxes rather than typed. Each digit
' key appends to whichever box has focus and mirrors that box into an Integer field. A clear key
' empties one box or, pressed twice, all nine, and a next key walks focus through the boxes in row
' order. The save key writes the three rows as three records of a SQL Server Compact table,
' stamped with today's date and the exercise name, and then either resets the sheet or hides it.
' Checking the checkbox reads the newest date's rows back into the boxes, and the counters
' clrcounter, savecounter and checkboxcounter carry state between these event handlers.
Imports System.Data.SqlServerCe

Public Class Bent_Knee_Leg_Raises_Sheet

    ''' <summary>
    ''' Integer copies of the nine boxes in row order: boxes 1, 2 and 3 hold set, weight and reps of
    ''' the first row, 4b, 5 and 6 the second, and 7b, 8 and 9 the third. Digit and clear presses
    ''' update a copy as they change its box, and the save re-reads all nine from the text before
    ''' use, so the text shown is what gets stored.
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
    ''' Is 1 right after the clear key empties a single box, and 0 otherwise. A digit press or any
    ''' box gaining focus sets it back to 0, so only two clear presses in a row, with no typing or
    ''' focus change between them, empty all nine boxes.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' Guards the save handler: 0 when no save is running, 1 from the point the text has converted
    ''' until the handler ends, and set back to 0 after a database error.
    ''' </summary>
    Dim savecounter As Integer = 0
    ''' <summary>
    ''' These three values go into every record of one save, identical for all three inserted rows.
    ''' </summary>
    Dim user_name As String
    Dim workout_date As DateTime
    Dim thisexercise As String
    ''' <summary>
    ''' Row values handed to the three inserts, one line per row: set, weight and reps for rows 1, 2
    ''' and 3, copied from the Integer box fields during a save.
    ''' </summary>
    Dim exSet1, exWeight1, exReps1 As Integer
    Dim exSet2, exWeight2, exReps2 As Integer
    Dim exSet3, exWeight3, exReps3 As Integer
    ''' <summary>
    ''' Toggle that decides what a checkbox change does: 0 means the next change runs autofill, 1
    ''' means it empties the boxes. It flips on each change and is not read from CheckBox1's own
    ''' state, so it matches the checkbox only while changes alternate between checked and
    ''' unchecked.
    ''' </summary>
    Dim checkboxcounter As Integer = 0
    ''' <summary>
    ''' Results of the autofill query, the three lines of the last save.
    ''' </summary>
    Dim SET1, WEIGHT1, REPS1 As Integer
    Dim SET2, WEIGHT2, REPS2 As Integer
    Dim SET3, WEIGHT3, REPS3 As Integer

    ''' <summary>
    ''' Builds the designer's controls; the counters keep their declared start value of 0, so the
    ''' sheet opens ready for typing, clearing and saving.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Entry point that runs this sheet as the application's main form, so the message loop lasts
    ''' as long as this form stays open.
    ''' </summary>
    Shared Sub Main()
        Application.Run(New Bent_Knee_Leg_Raises_Sheet)
    End Sub
    ''' <summary>
    ''' Shows a freshly made WorkoutWizard and keeps it in formTracker.frmWorkoutWizard, so that
    ''' field holds one instance at a time.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else
            ' An existing wizard is closed before its replacement is made rather than shown again,
            ' so each menu click gives a new instance.
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub
    ''' <summary>
    ''' Putting focus on the first box at load gives the keypad a target, since the digit keys
    ''' change only the box that has focus.
    ''' </summary>
    Private Sub Bent_Knee_Leg_Raises_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Keypad key 1. Every digit key works the same way: it appends its digit to the text of the
    ''' focused box, caps the result, and stores the converted number in that box's Integer field.
    ''' If no box has focus the press changes nothing, and since only one control can be focused, at
    ''' most one of the nine blocks below runs.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' A digit press cancels a pending clear-all, so the next clear press empties only the
        ' focused box.
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "1"
            ' The text is compared with 10000 as a number. Anything above it restarts the box at
            ' the pressed digit alone: "1000" then 1 gives "10001", which is over 10000, so the
            ' box becomes "1".
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If
            ' The string converts to Integer on assignment; it is never empty here because a digit
            ' was just appended.
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "1"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "1"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "1"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "1"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "1"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "1"
            End If
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "1"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "1"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "1"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "1"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "1"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "1"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "1"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "1"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "1"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "1"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' Keypad key 2, the same append, cap and store as key 1. A focused box holding "45" becomes
    ''' "452", while a box holding "5000" becomes "50002", over 10000, and restarts as "2".
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "2"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "2"
            End If
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "2"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "2"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "2"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "2"
            End If
            textbox3Value = TextBox3.Text
        End If


        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "2"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "2"
            End If
            textbox4bValue = TextBox4b.Text
        End If


        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "2"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "2"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "2"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "2"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "2"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "2"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "2"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "2"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "2"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "2"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' Keypad key 3, the same steps with the digit 3: "12" becomes "123", while "9999" becomes
    ''' "99993", over the cap, and resets to "3".
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "3"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "3"
            End If
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "3"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "3"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "3"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "3"
            End If
            textbox3Value = TextBox3.Text
        End If


        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "3"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "3"
            End If
            textbox4bValue = TextBox4b.Text
        End If


        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "3"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "3"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "3"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "3"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "3"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "3"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "3"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "3"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "3"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "3"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' Keypad key 4, the same steps with the digit 4. The cap is checked after the digit is
    ''' appended, so "2500" gives "25004" and the box becomes "4".
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "4"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "4"
            End If
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "4"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "4"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "4"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "4"
            End If
            textbox3Value = TextBox3.Text
        End If


        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "4"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "4"
            End If
            textbox4bValue = TextBox4b.Text
        End If


        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "4"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "4"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "4"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "4"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "4"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "4"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "4"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "4"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "4"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "4"
            End If
            textbox9Value = TextBox9.Text
        End If

    End Sub

    ''' <summary>
    ''' Keypad key 5, the same steps with the digit 5. From an empty box, presses of 5, 0 and 5 give
    ''' "5", "50" and "505", and the Integer field follows each step.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "5"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "5"
            End If
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "5"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "5"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "5"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "5"
            End If
            textbox3Value = TextBox3.Text
        End If


        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "5"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "5"
            End If
            textbox4bValue = TextBox4b.Text
        End If


        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "5"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "5"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "5"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "5"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "5"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "5"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "5"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "5"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "5"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "5"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' Keypad key 6, the same steps with the digit 6: "1" gives "16", and "1234" gives "12346",
    ''' over the cap, so the box resets to "6".
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "6"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "6"
            End If
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "6"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "6"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "6"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "6"
            End If
            textbox3Value = TextBox3.Text
        End If


        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "6"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "6"
            End If
            textbox4bValue = TextBox4b.Text
        End If


        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "6"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "6"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "6"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "6"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "6"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "6"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "6"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "6"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "6"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "6"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' Keypad key 7, the same steps with the digit 7: a box holding "3" becomes "37" and its
    ''' Integer field holds 37.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "7"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "7"
            End If
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "7"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "7"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "7"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "7"
            End If
            textbox3Value = TextBox3.Text
        End If


        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "7"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "7"
            End If
            textbox4bValue = TextBox4b.Text
        End If


        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "7"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "7"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "7"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "7"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "7"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "7"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "7"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "7"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "7"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "7"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' Keypad key 8, the same steps with the digit 8: "100" gives "1008", and one more 8 would give
    ''' "10088", which resets the box to "8".
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "8"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "8"
            End If
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "8"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "8"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "8"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "8"
            End If
            textbox3Value = TextBox3.Text
        End If


        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "8"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "8"
            End If
            textbox4bValue = TextBox4b.Text
        End If


        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "8"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "8"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "8"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "8"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "8"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "8"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "8"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "8"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "8"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "8"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' Keypad key 9, the same steps with the digit 9: "999" gives "9999", which is still within the
    ''' cap and is kept.
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "9"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "9"
            End If
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "9"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "9"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "9"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "9"
            End If
            textbox3Value = TextBox3.Text
        End If


        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "9"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "9"
            End If
            textbox4bValue = TextBox4b.Text
        End If


        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "9"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "9"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "9"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "9"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "9"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "9"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "9"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "9"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "9"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "9"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' Keypad key 0, the same steps with the digit 0. It is the only key that can land exactly on
    ''' the cap: "1000" becomes "10000", which is not above 10000 and is kept, so 10000 is the
    ''' largest value a box reaches. From "10000" another 0 gives "100000" and the box resets to
    ''' "0"; on an empty box it gives "0".
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "0"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "0"
            End If
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "0"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "0"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "0"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "0"
            End If
            textbox3Value = TextBox3.Text
        End If


        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "0"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "0"
            End If
            textbox4bValue = TextBox4b.Text
        End If


        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "0"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "0"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "0"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "0"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "0"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "0"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "0"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "0"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "0"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "0"
            End If
            textbox9Value = TextBox9.Text
        End If

    End Sub

    ''' <summary>
    ''' Clear key. Both steps run in one call, clear-all first and then the single-box checks, so
    ''' the press that empties all nine boxes is also followed by the focused-box check.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        ' clrcounter is 1 only when the previous press was a single-box clear, so this branch is
        ' the second press in a row.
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
            ' Moving focus to the first box runs its GotFocus handler when focus actually moves,
            ' which sets clrcounter to 0. If the first box then reports focus, the single-box
            ' check below runs for it too, leaving it empty and setting clrcounter back to 1.
            TextBox1.Focus()

        End If
        ' Each single-box clear zeroes the box's Integer field and arms the clear-all: with
        ' clrcounter at 1, the next clear press wipes the whole sheet unless a digit or a focus
        ' change comes first.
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
    ''' A box gaining focus cancels a pending clear-all. All nine boxes follow the same rule, so
    ''' after moving to another box the next clear press empties only that box.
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
    ''' Next key. The order is 1, 2, 3, 4b, 5, 6, 7b, 8, 9 and back to 1, which walks the three rows
    ''' of set, weight and reps in reading order.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' this routine moves the focus to the next entry box
        Dim flag As Integer = 0
        ' flag stops the checks after one move. Without it, moving focus from box 1 to box 2 would
        ' let the next check see box 2 focused and move on again, cascading through the later
        ' checks.
        If TextBox1.Focused = True And flag = 0 Then
            TextBox2.Focus()
            flag = 1
        End If
        If TextBox2.Focused = True And flag = 0 Then
            TextBox3.Focus()
            flag = 1
        End If
        If TextBox3.Focused = True And flag = 0 Then
            TextBox4b.Focus()
            flag = 1
        End If

        If TextBox4b.Focused = True And flag = 0 Then
            TextBox5.Focus()
            flag = 1
        End If
        If TextBox5.Focused = True And flag = 0 Then
            TextBox6.Focus()
            flag = 1
        End If
        If TextBox6.Focused = True And flag = 0 Then
            TextBox7b.Focus()
            flag = 1
        End If
        If TextBox7b.Focused = True And flag = 0 Then
            TextBox8.Focus()
            flag = 1
        End If
        If TextBox8.Focused = True And flag = 0 Then
            TextBox9.Focus()
            flag = 1

        End If
        ' Box 9 comes last in the order, so its check is last and wraps focus round to box 1.
        If TextBox9.Focused = True And flag = 0 Then
            TextBox1.Focus()
            flag = 1
        End If
    End Sub
    ''' <summary>
    ''' Save key. It writes three records, one per row, over one connection, then asks whether more
    ''' sets follow and resets the sheet either way.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        'saves entries to database
        'check savecounter to avoid multiple entries
        If savecounter = 0 Then
            ' Empty boxes become "0" before conversion, so an unused row is still written as a
            ' record of zeros and each successful save stores three rows.
            If TextBox1.Text = "" Then TextBox1.Text = 0
            If TextBox2.Text = "" Then TextBox2.Text = 0
            If TextBox3.Text = "" Then TextBox3.Text = 0
            If TextBox4b.Text = "" Then TextBox4b.Text = 0
            If TextBox5.Text = "" Then TextBox5.Text = 0
            If TextBox6.Text = "" Then TextBox6.Text = 0
            If TextBox7b.Text = "" Then TextBox7b.Text = 0
            If TextBox8.Text = "" Then TextBox8.Text = 0
            If TextBox9.Text = "" Then TextBox9.Text = 0

            ' The fields are re-read from the text here, so whatever the boxes show, including
            ' values put there by autofill, is what gets saved.
            textbox1Value = TextBox1.Text
            textbox2Value = TextBox2.Text
            textbox3Value = TextBox3.Text

            textbox4bValue = TextBox4b.Text
            textbox5Value = TextBox5.Text
            textbox6Value = TextBox6.Text
            textbox7bValue = TextBox7b.Text
            textbox8Value = TextBox8.Text
            textbox9Value = TextBox9.Text
            ' savecounter is set only once the text has converted, so a box that does not convert
            ' leaves it 0. It stays 1 for the rest of the save and returns to 0 at the end, so a
            ' save started while another is still running does nothing.
            savecounter = 1
            ' Rows map to records in box order: boxes 1, 2 and 3 feed the first insert, 4b, 5 and
            ' 6 the second, and 7b, 8 and 9 the third.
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

            'write record to db 
            workout_date = Date.Today()
            ' Holds the button chosen in the Yes or No prompt shown after a successful save.
            Dim divider As Integer

            ' The same fixed user name is stored in every record; the exercise name is the value
            ' autofill later searches on.
            user_name = "xxx"
            thisexercise = "Bent-Knee Leg Raises"

            ' Declared outside the Try so that the Finally block can reach it to close the
            ' connection.
            Dim cn As SqlCeConnection = Nothing
            Try
                ' The database file sits in the device's My Documents folder, the same file
                ' autofill reads; each save opens its own connection.
                cn = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
                Dim cmd1 As SqlCeCommand = cn.CreateCommand
                Dim cmd2 As SqlCeCommand = cn.CreateCommand
                Dim cmd3 As SqlCeCommand = cn.CreateCommand
                ' The six parameters are added in column order, one for each placeholder. The user
                ' name goes as NChar of length 30 and the exercise as NChar of length 35, the same
                ' type and size autofill uses when it searches by exercise.
                cmd1.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                cmd1.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                cmd1.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                cmd1.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                cmd1.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                cmd1.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                cmd1.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                cmd1.Parameters("user_name").Value = user_name
                ' workout_date comes from Date.Today, which has no time part, so every save on one
                ' day carries the same date. Autofill picks the last save by ordering on this
                ' value, then on exercise_id.
                cmd1.Parameters("date").Value = workout_date
                cmd1.Parameters("exercise").Value = thisexercise
                cmd1.Parameters("set_number").Value = exSet1
                cmd1.Parameters("weight").Value = exWeight1
                cmd1.Parameters("reps").Value = exReps1

                'Execute the sql add
                cn.Open()
                ' The connection opens only here, after the first command is built, and cmd2 and
                ' cmd3 then run on the same open connection.
                cmd1.ExecuteNonQuery()

                ' Second row, built the same way as the first and carrying the same user, date and
                ' exercise.
                cmd2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                cmd2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                cmd2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                cmd2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                cmd2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                cmd2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                cmd2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                cmd2.Parameters("user_name").Value = user_name
                cmd2.Parameters("date").Value = workout_date
                cmd2.Parameters("exercise").Value = thisexercise
                cmd2.Parameters("set_number").Value = exSet2
                cmd2.Parameters("weight").Value = exWeight2
                cmd2.Parameters("reps").Value = exReps2

                'Execute the sql add
                cmd2.ExecuteNonQuery()


                ' Third row, built like the other two from the last line of boxes.
                cmd3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                cmd3.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                cmd3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                cmd3.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                cmd3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                cmd3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                cmd3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                cmd3.Parameters("user_name").Value = user_name
                cmd3.Parameters("date").Value = workout_date
                cmd3.Parameters("exercise").Value = thisexercise
                cmd3.Parameters("set_number").Value = exSet3
                cmd3.Parameters("weight").Value = exWeight3
                cmd3.Parameters("reps").Value = exReps3

                'Execute the sql add
                cmd3.ExecuteNonQuery()
            Catch ex As SqlCeException
                ' On a database error the user is told, savecounter is reset so the key works
                ' again, and the handler leaves before the prompt, with the Finally block still
                ' closing the connection. The three inserts are separate commands outside any
                ' transaction, so rows written before the failing one stay in the table.
                MsgBox("Your " + thisexercise + " sets could not be saved. " + ex.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                savecounter = 0
                Exit Sub
            Finally
                ' Closes the connection only if it reached the open state, which also covers
                ' errors raised before cn.Open.
                If cn.State = ConnectionState.Open Then
                    cn.Close()
                End If
            End Try
            ' MsgBox returns the button pressed, and it is compared with vbYes and vbNo below.
            divider = MsgBox("Your " + thisexercise + " sets have been saved. Will you be adding more sets for this exercise?", vbYesNo, "Workout Wizard")
            ' Yes: the sheet stays up and is emptied for the next sets, with focus back on box 1
            ' so the keypad has a target.
            If divider = vbYes Then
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
                ' Setting Unchecked raises CheckStateChanged only if the box was checked. In that
                ' case the handler finds checkboxcounter at 1, empties the boxes again and sets it
                ' to 0, so the next check runs autofill afresh.
                CheckBox1.CheckState = CheckState.Unchecked
                TextBox1.Focus()
            End If
            ' No: the sheet is emptied and unchecked the same way, then hidden.
            If divider = vbNo Then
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
                ' Hide keeps this instance and its fields; the form is not closed here.
                Me.Hide()
            End If
            ' Reached only after a successful save, so the save key is ready again for the next
            ' entry.
            savecounter = 0
        End If
    End Sub

    ''' <summary>
    ''' Alternates between filling the boxes from the last save and emptying them, driven by
    ''' checkboxcounter rather than by the checkbox's own state.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        ' this causes the most recent repeat of this exercise to be entered into the data-entry boxes, saving the user from having to enter the same values again.
        If checkboxcounter = 0 Then
            ' autofill sets the boxes' text but not their Integer fields; the save re-reads the
            ' text, so autofilled values are saved as shown.
            autofill()
            checkboxcounter = checkboxcounter + 1
        Else
            ' Second change: empty every box and its Integer field, return focus to box 1, and
            ' reset the toggle so the next change fills again.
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
    ''' Fills the nine boxes from the three lines of the last save for this exercise.
    ''' </summary>
    Sub autofill()
        ' open connection
        Dim count As Integer = 1
        ' Set here as well as in the save, since autofill can run before any save has set it.
        thisexercise = "Bent-Knee Leg Raises"
        ' The nine results are zeroed first, so slots with no matching row show as blank boxes
        ' instead of the previous call's values.
        SET1 = 0
        WEIGHT1 = 0
        REPS1 = 0
        SET2 = 0
        WEIGHT2 = 0
        REPS2 = 0
        SET3 = 0
        WEIGHT3 = 0
        REPS3 = 0

        ' The boxes are emptied before the query runs and are refilled only from this call's
        ' results.
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""

        ' Opens the same database file the save writes to. Neither the open nor the query sits
        ' inside a Try, so a database error here is not caught in this method.
        Dim myConnection3 As New  _
          SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")

        myConnection3.Open()

        ' define a query
        Dim myQuery As String = _
          "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "

        ' The rows of zeros saved for empty sets are read too.
        myQuery = myQuery + "(exercise = ?"
        ' Rows come newest date first, then newest row first. For example, sets 1, 2 and 3 saved
        ' twice today give the second save's 3, 2 and 1, which fill slots 3, 2 and 1.
        myQuery = myQuery + ")  ORDER BY date DESC,exercise_id DESC"
        ' Execute query
        Dim myCommand As New SqlCeCommand(myQuery, myConnection3)
        ' Matches the type and size used for the exercise column when records are inserted.
        myCommand.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        myCommand.Parameters("exercise").Value = thisexercise
        ' The reader returns rows in the order set by the ORDER BY clause.
        Dim myReader As SqlCeDataReader = myCommand.ExecuteReader()
        ' Date of the first row read, used to stop at the first row of an older date.
        Dim lastDate As Date

        While myReader.Read()


            ' Only the first three rows of the newest date are kept. Later rows of that date are
            ' read and ignored, and a row of an older date ends the loop.
            If count > 1 AndAlso CDate(myReader.Item("date")) <> lastDate Then Exit While
            ' count picks the slot: the first row read fills row 3, the second row 2 and the third
            ' row 1. For example, a save of (1, 20, 12) with two empty rows stored zeros for rows
            ' 2 and 3; reading back, those zeros fill rows 3 and 2, and (1, 20, 12) fills row 1.
            If count = 3 Then
                SET1 = myReader.Item("set_number")
                WEIGHT1 = myReader.Item("weight")
                REPS1 = myReader.Item("reps")
            ElseIf count = 2 Then
                SET2 = myReader.Item("set_number")
                WEIGHT2 = myReader.Item("weight")
                REPS2 = myReader.Item("reps")
            ElseIf count = 1 Then
                ' Only the first row sets lastDate, so every later row is judged against the
                ' newest date.
                lastDate = CDate(myReader.Item("date"))
                SET3 = myReader.Item("set_number")
                WEIGHT3 = myReader.Item("weight")
                REPS3 = myReader.Item("reps")
            End If
            ' count also advances on rows past the third, so those rows are read and skipped until
            ' an older date ends the loop or the rows run out.
            count = count + 1
        End While
        ' The reader is closed before the connection it reads through.
        myReader.Close()
        myConnection3.Close()
        ' No row read is taken as no history.
        If count = 1 Then
            ' The message is shown but the method goes on, writing the zeroed results below, which
            ' display as blank boxes.
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
        End If
        ' Each box gets its number as text and is blanked when that number is 0, so a row of zeros
        ' saved for an empty set comes back as empty boxes. If the newest date had fewer than
        ' three rows, the unfilled slots keep their 0 and also show blank.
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
