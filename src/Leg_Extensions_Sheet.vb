' Records three sets of leg extensions on a nine-cell grid and stores them as rows of the
' workout_ppc table in a SQL Server Compact file. Each grid row holds a set number, a weight and a
' rep count. Picture buttons act as a keypad: the digit buttons append to whichever cell has
' focus, one arrow moves focus forward, one button clears, and one button saves. The keypad
' handlers, the clear button and the cells' GotFocus handlers share clrcounter, which decides
' whether a clear press empties one cell or the whole grid. Ticking the check box reloads the
' latest day's rows through autofill, and unticking it empties the grid again.
Imports System.Data.SqlServerCe


''' <summary>
''' The grid state lives in form-level fields. The textboxNValue integers mirror the nine cells, and
''' the ex* fields receive those values only inside the save handler, just before the three inserts.
''' </summary>
Public Class Leg_Extensions_Sheet
    Inherits System.Windows.Forms.Form

    'set counter- global so it can be assigned to subs
    Dim textbox1Value, textbox2Value, textbox3Value, textbox4bValue, textbox5Value, textbox6Value, textbox7bValue, textbox8Value, textbox9Value As Integer
    'initialize a clear counter
    Dim clrcounter As Integer = 0
    'initialize a save counter
    Dim savecounter As Integer = 0

    'declare variables that will form the row(s) of data sent to the database
    Dim user_name As String
    ''' <summary>
    ''' Shared by the three inserts of one save, so all three rows of that save carry the same date
    ''' value.
    ''' </summary>
    Dim workout_date As Date
    ''' <summary>
    ''' Filled only right before use, by the save handler and by autofill. Both set it to the same
    ''' literal, and both the stored exercise column and the autofill filter come from it.
    ''' </summary>
    Dim thisexercise As String
    'For the first set
    Dim exSet1 As Integer
    ''' <summary>
    ''' Grid row one. During a save, exSet1, exWeight1 and exReps1 receive the values of TextBox1,
    ''' TextBox2 and TextBox3.
    ''' </summary>
    Dim exWeight1 As Integer
    Dim exReps1 As Integer
    'For the second set
    Dim exSet2 As Integer
    ''' <summary>
    ''' Grid row two, filled from TextBox4b, TextBox5 and TextBox6 during a save.
    ''' </summary>
    Dim exWeight2 As Integer
    Dim exReps2 As Integer
    'For the third set
    Dim exSet3 As Integer
    ''' <summary>
    ''' Grid row three, filled from TextBox7b, TextBox8 and TextBox9 during a save.
    ''' </summary>
    Dim exWeight3 As Integer
    ''' <summary>
    ''' The set number stored for each row is whatever the user typed into that row's first cell,
    ''' not a fixed 1, 2 or 3.
    ''' </summary>
    Dim exReps3 As Integer

    'Create a counter to enable or disable functionality
    'based on click state of the checkbox
    Dim checkboxcounter As Integer = 0

    'Set up variables for reading from database
    Dim SET1, WEIGHT1, REPS1, SET2, WEIGHT2, REPS2, SET3, WEIGHT3, REPS3 As Integer

    ''' <summary>
    ''' Only builds the form and its controls. Nothing is read from the database until the check box
    ''' changes state.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Entry point that runs this sheet as the application's main form. Application.Run blocks
    ''' until the form closes.
    ''' </summary>
    Public Shared Sub Main()
        System.Windows.Forms.Application.Run(New Leg_Extensions_Sheet())
    End Sub



    'set the subroutine to run when the menuItem1 (Home) is clicked
    Private Sub MenuItem1_Click(ByVal sender As Object, _
        ByVal e As EventArgs) Handles MenuItem1.Click
        'If it's a New Instance, open it, otherwise close the current screen and open the workoutwizard form!
        If formTracker.frmWorkoutWizard Is Nothing Then
            ' formTracker.frmWorkoutWizard holds the wizard form. This handler closes any form
            ' already in that slot and puts a fresh instance there, so it never leaves the
            ' previous wizard open.
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If
        ' Show is modeless, so the handler returns at once. This sheet is neither hidden nor
        ' closed here.
        formTracker.frmWorkoutWizard.Show()

    End Sub

    ''' <summary>
    ''' Putting focus on TextBox1 at load means the first keypad press writes into row one's
    ''' set-number cell.
    ''' </summary>
    Private Sub Leg_Extensions_Sheet_Load(ByVal sender As System.Object, _
                                          ByVal e As System.EventArgs) _
                                    Handles MyBase.Load

        'Set Focus to textbox1
        TextBox1.Focus()

    End Sub

    'The PictureBox Clicked routines process the numbers as entered by the user
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

        'counter to keep track of when to stop backspacing
        'when user starts a new entry.
        clrcounter = 0

        'Set up textbox cell handlers.  Only accept numeric input of 4 digits maximum
        If TextBox1.Focused = True Then
            ' The digit is appended to the cell's current text, so pressing 1, 2 and 5 in turn
            ' gives "125". The If below then compares the string with 10000 as a number. "1000"
            ' followed by 1 gives "10001", which exceeds 10000, so the cell restarts as just "1".
            ' "1000" followed by 0 gives "10000", which is not greater and stays, so 10000 is the
            ' largest value a cell can hold.
            TextBox1.Text = TextBox1.Text & "1"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If
            ' Converts the cell's digits to an Integer. The value is at most 10000, so it always
            ' fits.
            textbox1Value = TextBox1.Text
        End If
        ' Only one control holds focus at a time, so at most one of these nine blocks acts on each
        ' press. If no cell is focused, the press changes nothing.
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
        ' TextBox4b starts grid row two. The cells run 1, 2, 3 / 4b, 5, 6 / 7b, 8, 9, which is the
        ' same order the arrow button walks.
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
    ''' Same steps as the digit-1 handler, here with 2. For example, "5000" plus 2 gives "50002",
    ''' which is over 10000, so the cell becomes "2". This press also zeroes clrcounter, so a
    ''' following clear press empties only the focused cell.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click

        'counter to keep track of when to stop backspacing
        'when user starts a new entry.
        clrcounter = 0

        'SSet up textbox cell handlers.  Only accept numeric input of 4 digits maximum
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
        ' The restart value is the pressed digit itself, so an overflowing press is not lost: it
        ' begins a new entry.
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
    ''' Digit 3 under the same append-and-restart rule. "999" plus 3 gives "9993", which is below
    ''' 10000, so it is kept.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click

        'counter to keep track of when to stop backspacing
        'when user starts a new entry.
        clrcounter = 0

        'Set up textbox cell handlers.  Only accept numeric input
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
    ''' Digit 4. "1234" plus 4 gives "12344", which is over the limit, so the cell is replaced by
    ''' "4".
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click

        'counter to keep track of when to stop backspacing
        'when user starts a new entry.
        clrcounter = 0

        'Set up textbox cell handlers.  Only accept numeric input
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
    ''' Digit 5. An empty cell becomes "5". A cell holding "600" becomes "6005", which is kept.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click

        'counter to keep track of when to stop backspacing
        'when user starts a new entry.
        clrcounter = 0

        'Set up textbox cell handlers.  Only accept numeric input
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
    ''' Digit 6, with the same handling. Only the focused cell's text and its textboxNValue mirror
    ''' change.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click

        'counter to keep track of when to stop backspacing
        'when user starts a new entry.
        clrcounter = 0

        'Set up textbox cell handlers.  Only accept numeric input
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
    ''' Digit 7. "2000" plus 7 gives "20007", so the cell restarts at "7".
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click

        'counter to keep track of when to stop backspacing
        'when user starts a new entry.
        clrcounter = 0

        'Set up textbox cell handlers.  Only accept numeric input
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
    ''' Digit 8, with the same append, compare and restart steps.
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click

        'counter to keep track of when to stop backspacing
        'when user starts a new entry.
        clrcounter = 0

        'Set up textbox cell handlers.  Only accept numeric input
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
    ''' Digit 9. "1001" plus 9 gives "10019", so the cell restarts at "9". "101" plus 9 gives
    ''' "1019", which stays.
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click

        'counter to keep track of when to stop backspacing
        'when user starts a new entry.
        clrcounter = 0

        'Set up textbox cell handlers.  Only accept numeric input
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
    ''' Digit 0. Appending a zero multiplies the value by ten: "1000" becomes "10000" and is kept,
    ''' while "10000" becomes "100000" and restarts as "0". An empty cell pressed twice shows "00",
    ''' which still converts to 0.
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click

        'counter to keep track of when to stop backspacing
        'when user starts a new entry.
        clrcounter = 0

        'Set up textbox cell handlers.  Only accept numeric input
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

    ''' <summary>
    ''' The first press after a digit or a focus change clears only the focused cell and sets
    ''' clrcounter to 1. A second press in a row finds clrcounter at 1 and empties all nine cells.
    ''' Example: TextBox5 shows 120. One press empties TextBox5, and a second press empties the grid
    ''' and returns focus to TextBox1.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles PictureBox12.Click
        'One press clears the selected cell that has focus!!

        'check to see if this is a second or nth consecutive clear button click
        'if so go back to the first cell of the row on TextBox1
        If clrcounter = 1 Then
            'clear all values and start over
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


            'set clrcounter back to zero
            clrcounter = 0

            'set focus to first cell
            TextBox1.Focus()
        End If


        'If TextBox.Focused Then reassign its value as "" and its textboxValue to zero
        If TextBox1.Focused = True Then
            ' After a full clear has moved focus to TextBox1, this block also runs while TextBox1
            ' holds focus, and it sets clrcounter back to 1. A third press in a row therefore
            ' clears the whole grid again.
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

    'set counter to zero when text cell that has focus
    Private Sub TextBox1_focused(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                                  Handles TextBox1.GotFocus
        ' Moving to another cell, by tapping it or with the arrow button, zeroes clrcounter. The
        ' next clear press then affects only the newly focused cell instead of the whole grid.
        clrcounter = 0
    End Sub
    Private Sub TextBox2_focused(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                                  Handles TextBox2.GotFocus
        ' Each of the nine cells has its own GotFocus handler, and every one resets the same
        ' shared counter.
        clrcounter = 0
    End Sub
    Private Sub TextBox3_focued(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                                  Handles TextBox3.GotFocus
        clrcounter = 0
    End Sub
    Private Sub TextBox4b_focused(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                                  Handles TextBox4b.GotFocus
        clrcounter = 0
    End Sub
    Private Sub TextBox5_focused(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                                  Handles TextBox5.GotFocus
        clrcounter = 0
    End Sub
    Private Sub TextBox6_focused(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                                  Handles TextBox6.GotFocus
        clrcounter = 0
    End Sub
    Private Sub TextBox7b_focused(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                                  Handles TextBox7b.GotFocus
        clrcounter = 0
    End Sub
    Private Sub TextBox8_focused(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                                  Handles TextBox8.GotFocus
        clrcounter = 0
    End Sub
    Private Sub TextBox9_focused(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                                  Handles TextBox9.GotFocus
        clrcounter = 0
    End Sub

    'move to next cell
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) _
                              Handles PictureBox11.Click

        'When user clicks the textbox forward arrow this code
        'allows the cursor to move from left to right and wrap
        Dim testcounter As Integer = 0
        ' testcounter stops the chain. Once TextBox1 passes focus to TextBox2, the next If would
        ' otherwise see TextBox2 focused and move again, carrying focus along the whole row. With
        ' testcounter, each click advances exactly one cell. Each Focus call also raises the new
        ' cell's GotFocus handler, which zeroes clrcounter.
        If TextBox1.Focused = True And testcounter = 0 Then
            TextBox2.Focus()
            testcounter = 1
        End If
        If TextBox2.Focused = True And testcounter = 0 Then
            TextBox3.Focus()
            testcounter = 1
        End If
        If TextBox3.Focused = True And testcounter = 0 Then
            TextBox4b.Focus()
            testcounter = 1
        End If
        If TextBox4b.Focused = True And testcounter = 0 Then
            TextBox5.Focus()
            testcounter = 1
        End If
        If TextBox5.Focused = True And testcounter = 0 Then
            TextBox6.Focus()
            testcounter = 1
        End If
        If TextBox6.Focused = True And testcounter = 0 Then
            TextBox7b.Focus()
            testcounter = 1
        End If
        If TextBox7b.Focused = True And testcounter = 0 Then
            TextBox8.Focus()
            testcounter = 1
        End If
        If TextBox8.Focused = True And testcounter = 0 Then
            TextBox9.Focus()
            testcounter = 1
        End If
        ' The last cell wraps back to the first. If no cell holds focus, none of these blocks runs
        ' and the click does nothing.
        If TextBox9.Focused = True And testcounter = 0 Then
            TextBox1.Focus()
            testcounter = 1
        End If

        Exit Sub

    End Sub



    'This sub writes daily workout info
    'note: these all exercises write 3 rows with set # 1 to 3.
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) _
                              Handles PictureBox13.Click

        ' savecounter blocks a second save while this one is running. It is set back to 0 at the
        ' end of this sub, after the user answers the message, or when the save fails.
        If savecounter = 0 Then
            savecounter = 1
        Else
            Exit Sub
        End If

        'replace empty textbox cells with 0 here.
        If TextBox1.Text = "" Then
            ' Empty cells are stored as 0. Assigning the number 0 turns it into the text "0", so
            ' every cell holds digits before the integer copies below read them. Autofill later
            ' shows these zeros as empty cells again.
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

        'this assignment statement is necessary because all other routines keep track of the values differently
        'assign the user entries to their discreet variables for writing to the database
        'Do this for each row added.
        textbox1Value = TextBox1.Text
        textbox2Value = TextBox2.Text
        textbox3Value = TextBox3.Text
        textbox4bValue = TextBox4b.Text
        textbox5Value = TextBox5.Text
        textbox6Value = TextBox6.Text
        textbox7bValue = TextBox7b.Text
        textbox8Value = TextBox8.Text
        textbox9Value = TextBox9.Text

        ' The grid maps to the database in row order: each row's first cell becomes set_number,
        ' the second becomes weight, and the third becomes reps.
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

        ' Today carries no time of day, so every save made on the same day stores an equal date.
        ' Autofill relies on that when it collects one day's rows by comparing dates for equality.
        workout_date = Today


        'holds the user's answer to the save message
        Dim msg As Microsoft.VisualBasic.MsgBoxResult
        Dim thisdate As Date = workout_date

        '-------------------------
        'Database connection code
        '-------------------------

        'Set the user name for now
        user_name = "xxx"
        ' Autofill searches for exactly this text. Rows saved under any other spelling would not
        ' be found again by this sheet.
        thisexercise = "Leg Extensions"
        ' Declared outside the Try so the Finally block can check and close it.
        Dim cnv As SqlCeConnection = Nothing

        Try

            'Connect to the database
            cnv = New _
                SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")

            'Create and execute a query
            Dim icmd As SqlCeCommand = cnv.CreateCommand()
            ' There are three separate commands, one per grid row, each with its own parameter
            ' objects filled from that row's ex* fields.
            Dim icmd2 As SqlCeCommand = cnv.CreateCommand()
            Dim icmd3 As SqlCeCommand = cnv.CreateCommand()

            ' The ? markers are positional, so the six parameters must be added in the same order
            ' as the column list: user_name, date, exercise, set_number, weight and reps. The
            ' names given to each SqlCeParameter are used by the Item lookups that fill the
            ' values.
            icmd.CommandText = "Insert Into " & _
                "workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
            ' The two text parameters are typed NChar, with sizes 30 and 35. The exercise name
            ' written here is 14 characters long.
            icmd.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
            icmd.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
            icmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
            icmd.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
            icmd.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
            icmd.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

            icmd.Parameters.Item("user_name").Value = user_name
            icmd.Parameters.Item("date").Value = workout_date
            icmd.Parameters.Item("exercise").Value = thisexercise
            icmd.Parameters.Item("set_number").Value = exSet1
            icmd.Parameters.Item("weight").Value = exWeight1
            icmd.Parameters.Item("reps").Value = exReps1

            ' The commands are created and filled while the connection is still closed. The
            ' connection is opened just before the first ExecuteNonQuery, because a command can
            ' only run on an open connection.
            cnv.Open()
            ' Each insert runs on its own, with no transaction around the three. If the second or
            ' third insert fails, the earlier rows stay in the table, and the catch block still
            ' shows the could-not-be-saved message.
            icmd.ExecuteNonQuery()

            ' Same statement and parameter order as the first insert, filled from grid row two.
            icmd2.CommandText = "Insert Into " & _
                 "workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
            icmd2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
            icmd2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
            icmd2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
            icmd2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
            icmd2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
            icmd2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

            icmd2.Parameters.Item("user_name").Value = user_name
            icmd2.Parameters.Item("date").Value = workout_date
            icmd2.Parameters.Item("exercise").Value = thisexercise
            icmd2.Parameters.Item("set_number").Value = exSet2
            icmd2.Parameters.Item("weight").Value = exWeight2
            icmd2.Parameters.Item("reps").Value = exReps2

            icmd2.ExecuteNonQuery()

            ' Same again, for grid row three.
            icmd3.CommandText = "Insert Into " & _
                "workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
            icmd3.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
            icmd3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
            icmd3.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
            icmd3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
            icmd3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
            icmd3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

            icmd3.Parameters.Item("user_name").Value = user_name
            icmd3.Parameters.Item("date").Value = workout_date
            icmd3.Parameters.Item("exercise").Value = thisexercise
            icmd3.Parameters.Item("set_number").Value = exSet3
            icmd3.Parameters.Item("weight").Value = exWeight3
            icmd3.Parameters.Item("reps").Value = exReps3

            icmd3.ExecuteNonQuery()

        Catch ex As SqlCeException
            ' Exit Sub skips the question below, but the Finally block still runs first and closes
            ' the connection. savecounter is reset so the save button accepts another press.
            MsgBox("Your " & thisexercise & " sets could not be saved. " & ex.Message, , "Workout Wizard")
            savecounter = 0
            Exit Sub

        Finally

            ' Check whether the connection is open
            If cnv.State = ConnectionState.Open Then
                ' The connection is closed only when it is open. If Open itself failed, State is
                ' not Open and nothing needs closing.
                cnv.Close()
            End If

        End Try

        'After all rows written show message
        msg = MsgBox("Your " & thisexercise & " sets have been saved. " _
                    & "Will you be adding more sets for this exercise?", _
                    vbYesNo, "Workout Wizard")

        ' Yes keeps the sheet up for another round of three sets. Cells and mirrors are emptied so
        ' the next save starts from empty cells.
        If msg = MsgBoxResult.Yes Then

            'Set Text to zeros, set cursor to start of sheet, set checkBox to unchecked
            'and let user enter new data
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

            ' If the box was checked, unchecking it raises CheckStateChanged. Because
            ' checkboxcounter is then 1, that handler clears the grid again and sets the counter
            ' back to 0, keeping the counter in step with the check state. If the box was already
            ' unchecked, no event is raised.
            CheckBox1.CheckState = CheckState.Unchecked

            TextBox1.Focus()
        End If

        ' No empties the same state and then hides the form rather than closing it, so the form
        ' object and its fields stay alive.
        If msg = MsgBoxResult.No Then
            'Reset everything for new use, but loses all values entered!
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
        'Set Save counter back to zero to accept next button click
        savecounter = 0
        Exit Sub
    End Sub

    ''' <summary>
    ''' checkboxcounter, not CheckState, picks the branch. A value of 0 means this change loads the
    ''' latest day through autofill, and 1 means this change empties the grid. Every state change,
    ''' whether from a tap or from code, flips between the two, which is why the save handler
    ''' unchecks the box.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As Object, _
                                    ByVal e As EventArgs) _
                                    Handles CheckBox1.CheckStateChanged

        If checkboxcounter = 0 Then
            ' autofill replaces the text of all nine cells with the stored values, or leaves them
            ' empty when nothing is found.
            autofill()
            checkboxcounter += 1
        Else
            'clear all values and start over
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

            ' Focus returns to TextBox1. Its GotFocus handler zeroes clrcounter when focus moves
            ' there.
            TextBox1.Focus()

            checkboxcounter = 0

            Exit Sub
        End If

    End Sub

    'database fill function!
    Sub autofill()

        ' Reads this exercise's rows newest first and copies the first three rows of the newest
        ' date into the grid, with the first row read going to grid row three. The textboxNValue
        ' mirrors are not touched here. The save handler takes its numbers from the cells' text,
        ' so values loaded here are what a following save stores.
        Dim cmd As SqlCeCommand
        Dim cnn As SqlCeConnection
        Dim dr As SqlCeDataReader

        'Create a counter so that data is processed accordingly
        Dim setcounter As Integer = 1
        ' Takes the first row's date. Reading stops at the first later row whose date differs.
        Dim lastdate As Date

        'Set exercise variable
        thisexercise = "Leg Extensions"

        'Clear all the text boxes so data from previous work isn't overwritten if no
        'data is available for this query
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""
        ' The nine slots start at 0, so any slot the query does not reach ends up as an empty cell
        ' after the display step below.
        SET1 = 0 : WEIGHT1 = 0 : REPS1 = 0
        SET2 = 0 : WEIGHT2 = 0 : REPS2 = 0
        SET3 = 0 : WEIGHT3 = 0 : REPS3 = 0

        ' The same database file as the save handler, so autofill reads back the rows that sheet
        ' wrote.
        cnn = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        cnn.Open()

        'we only need the three most recent sets, so we order by date DESC
        Dim wstr As String = "SELECT date,set_number,weight,reps " & _
            "FROM workout_ppc WHERE "
        ' The exercise name is the only filter, so rows saved under any user_name are included.
        ' Rows saved from empty cells, all zeros, are included.
        wstr += "(exercise = ?"

        ' Rows come newest date first, then newest row first. The last save's sets 3, 2 and 1
        ' arrive in that order. Rows from older saves follow but never reach the three slots.
        wstr += ")  ORDER BY date DESC,exercise_id DESC"

        ' A single ? marker, bound by position to the one parameter added below.
        cmd = New SqlCeCommand(wstr, cnn)
        cmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        cmd.Parameters.Item("exercise").Value = thisexercise
        dr = cmd.ExecuteReader()

        ' Rows of the latest day are read, but only the first three are copied. setcounter keeps
        ' counting past 3 and the later rows are ignored.
        While dr.Read()
            ' The first row fixes lastdate. Comparing each later row's date ends the loop at the
            ' first older day, so a day with fewer than three rows never borrows rows from an
            ' earlier day.
            If setcounter = 1 Then lastdate = CDate(dr("date"))
            If CDate(dr("date")) <> lastdate Then Exit While
            'The first three rows fill the three sets, the third set first
            If (setcounter = 3) Then
                ' Example: the latest save stored sets typed as 1, 2 and 3, with weights 40, 45
                ' and 50. Rows arrive as the set-3 row, then set 2, then set 1. setcounter 1 fills
                ' SET3, 2 fills SET2 and 3 fills SET1, so each row returns to the grid row it was
                ' saved from.
                SET1 = dr("set_number")
                WEIGHT1 = dr("weight")
                REPS1 = dr("reps")
            ElseIf (setcounter = 2) Then
                SET2 = dr("set_number")
                WEIGHT2 = dr("weight")
                REPS2 = dr("reps")
            ElseIf (setcounter = 1) Then
                SET3 = dr("set_number")
                WEIGHT3 = dr("weight")
                REPS3 = dr("reps")
            End If
            ' If the latest day holds only two rows, setcounter ends at 3. SET1, WEIGHT1 and REPS1
            ' then stay 0, and grid row one is left empty.
            setcounter += 1

        End While

        ' The reader is closed before the connection it reads from.
        dr.Close()
        cnn.Close()

        'When you read from the database it returns 0's for storage reasons.
        'If the Textbox displays 0 either intentionally or unintentionally
        'you just replace it with a blank!
        If (setcounter = 1) Then
            ' Shown when no row was read. The cells are still filled below, each 0 becoming an
            ' empty cell.
            MsgBox("Sorry, There are no entries to display for this exercise.", , "Workout Wizard")
        End If
        ' Assigning an Integer to Text gives its digits, and comparing that text with 0 is done as
        ' numbers. Stored zeros, including those the save handler wrote for empty cells, therefore
        ' show as empty cells. Example: WEIGHT1 = 45 shows "45", while REPS1 = 0 shows nothing.
        TextBox1.Text = SET1 : If (TextBox1.Text = 0) Then TextBox1.Text = ""
        TextBox2.Text = WEIGHT1 : If (TextBox2.Text = 0) Then TextBox2.Text = ""
        TextBox3.Text = REPS1 : If (TextBox3.Text = 0) Then TextBox3.Text = ""
        TextBox4b.Text = SET2 : If (TextBox4b.Text = 0) Then TextBox4b.Text = ""
        TextBox5.Text = WEIGHT2 : If (TextBox5.Text = 0) Then TextBox5.Text = ""
        TextBox6.Text = REPS2 : If (TextBox6.Text = 0) Then TextBox6.Text = ""
        ' Row three receives the first row the reader returned, the newest row of the latest day.
        TextBox7b.Text = SET3 : If (TextBox7b.Text = 0) Then TextBox7b.Text = ""
        TextBox8.Text = WEIGHT3 : If (TextBox8.Text = 0) Then TextBox8.Text = ""
        TextBox9.Text = REPS3 : If (TextBox9.Text = 0) Then TextBox9.Text = ""

        'End of database fill function!
    End Sub

End Class
'End of class
