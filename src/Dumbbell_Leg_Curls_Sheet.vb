' Runs a workout entry sheet where the user fills a three-line grid of set number, weight and reps
' for one exercise, saves it as rows in a local SQL Server Compact database and can reload the
' latest save. Ten picture boxes act as digit keys that append to whichever of the nine text boxes
' has focus, while other picture boxes clear boxes, move focus to the next box and save. Each
' box's number is mirrored in a matching integer field. The save copies those integers into the ex
' fields and inserts one row per grid line, and autofill reads rows back into the SET, WEIGHT and
' REPS fields before showing them. Three counters carry state between clicks: clrcounter for the
' two-step clear, savecounter to block a second save while one is running, and checkboxcounter to
' alternate the checkbox between autofill and clearing.
Imports System.Data.SqlServerCe
Public Class Dumbbell_Leg_Curls_Sheet

    ''' <summary>
    ''' Integer copies of the nine boxes, kept in step by the digit keys and clear paths and
    ''' recomputed from the text at save time. Boxes 1, 2 and 3 are set, weight and reps of grid
    ''' line one; 4b, 5 and 6 are line two; 7b, 8 and 9 are line three.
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
    ''' Becomes 1 after the clear key empties the focused box, so a second clear press in a row
    ''' empties the whole grid. Any digit press or focus change puts it back to 0.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' Set to 1 while a save is running so the save handler skips its body on a repeated click, and
    ''' put back to 0 when the save fails or finishes.
    ''' </summary>
    Dim savecounter As Integer = 0

    ''' <summary>
    ''' Row values for the insert: a fixed user name, the day of the save and the exercise name that
    ''' autofill also filters on.
    ''' </summary>
    Dim user_name As String
    Dim workout_date As DateTime
    Dim thisexercise As String
    ''' <summary>
    ''' Per-line copies of the box integers in the form handed to the three insert commands.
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
    ''' Counts checkbox changes modulo two: 0 means the next change runs autofill, 1 means the next
    ''' change clears the grid.
    ''' </summary>
    Dim checkboxcounter As Integer = 0
    ''' <summary>
    ''' Filled by autofill with the three lines of the last save. They are class fields and are
    ''' not reset between calls.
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

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Entry point for when this sheet is started on its own: it runs the message loop with a new
    ''' sheet as the main form.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New Dumbbell_Leg_Curls_Sheet())
    End Sub

    ''' <summary>
    ''' Opens a fresh WorkoutWizard form through the shared formTracker.frmWorkoutWizard reference.
    ''' Any wizard already held there is closed first, so that reference holds at most one open
    ''' wizard.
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
    ''' Focuses the set box of line one, so digit presses have a target as soon as the sheet opens.
    ''' </summary>
    Private Sub Dumbbell_Leg_Curls_Sheet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Digit key 1. Like every digit key, it appends its digit to the focused box and refreshes
    ''' that box's integer, and resets clrcounter so a following clear press only empties one box.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        clrcounter = 0

        ' Each box gets its own If; only one control holds focus, so at most one block changes
        ' anything, and nothing happens when no box is focused.
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "1"
            ' The text is compared as a number. Once the appended digit pushes it past 10000 the
            ' box restarts with just that digit, so a box never holds more than 10000: "1000" then
            ' 1 gives "10001", which is replaced by "1".
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If
            ' The integer field follows the text at every press, so later code can use it without
            ' parsing again.
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "1"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "1"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "1"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "1"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "1"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "1"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "1"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "1"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "1"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "1"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "1"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "1"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "1"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "1"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "1"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "1"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Digit key 2, built like key 1. Example: "25" becomes "252" and textbox value 252; "2000"
    ''' becomes "20002", which is over 10000 and so is replaced by "2".
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "2"
            ' The 10000 cap is checked after the append, so the rollover case keeps only the digit
            ' just pressed.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "2"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "2"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "2"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "2"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "2"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "2"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "2"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "2"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "2"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "2"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "2"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "2"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "2"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "2"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "2"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "2"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "2"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Digit key 3, built like key 1. An empty box simply becomes "3", since appending to "" leaves
    ''' the digit alone.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "3"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "3"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If


        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "3"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "3"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "3"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "3"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "3"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "3"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "3"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "3"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "3"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "3"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "3"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "3"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "3"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "3"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "3"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "3"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Digit key 4, built like key 1. Example: "999" becomes "9994", still under the cap, so the
    ''' box keeps all four digits.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "4"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "4"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If


        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "4"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "4"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "4"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "4"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "4"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "4"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "4"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "4"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "4"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "4"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "4"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "4"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "4"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "4"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "4"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "4"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Digit key 5, built like key 1. Example: "1000" becomes "10005", which is above 10000, so the
    ''' box is reset to "5".
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "5"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "5"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If


        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "5"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "5"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "5"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "5"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "5"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "5"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "5"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "5"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "5"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "5"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "5"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "5"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "5"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "5"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "5"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "5"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Digit key 6, built like key 1. Pressing it with no box focused changes nothing except
    ''' clrcounter.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "6"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "6"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If


        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "6"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "6"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "6"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "6"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "6"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "6"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "6"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "6"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "6"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "6"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "6"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "6"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "6"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "6"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "6"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "6"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub


    ''' <summary>
    ''' Digit key 7, built like key 1, with the same check-then-reset rule on each of the nine
    ''' boxes.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "7"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "7"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If


        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "7"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "7"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "7"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "7"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "7"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "7"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "7"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "7"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "7"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "7"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "7"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "7"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "7"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "7"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "7"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "7"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Digit key 8, built like key 1. Example: "80" becomes "808" and the matching value field
    ''' becomes 808.
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "8"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "8"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If


        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "8"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "8"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "8"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "8"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "8"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "8"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "8"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "8"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "8"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "8"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "8"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "8"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "8"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "8"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "8"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "8"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Digit key 9, built like key 1. Example: "9999" becomes "99999", which is over the cap, so
    ''' the box restarts at "9".
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "9"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "9"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If


        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "9"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "9"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "9"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "9"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "9"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "9"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "9"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "9"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "9"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "9"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "9"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "9"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "9"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "9"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "9"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "9"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If


    End Sub

    ''' <summary>
    ''' Digit key 0. Leading zeros are kept in the text ("" becomes "0", then "00") while the
    ''' integer stays 0. "1000" becomes "10000", which equals the cap and is kept, but one more 0
    ''' gives "100000" and the box resets to "0".
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "0"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "0"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If


        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "0"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "0"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "0"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "0"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "0"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "0"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "0"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "0"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "0"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "0"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "0"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "0"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "0"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "0"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "0"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "0"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If


    End Sub

    ''' <summary>
    ''' Clear key with two steps. The first press empties only the focused box and sets clrcounter
    ''' to 1. A second press with no digit press or focus change in between empties all nine boxes.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        ' Whole-grid branch, taken only when the previous action was a single-box clear.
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

            ' Focus returns to the first box. Since TextBox1 now holds focus, the per-box check
            ' just below also runs for it and sets clrcounter to 1 again.
            TextBox1.Focus()
        End If
        ' Single-box step: empties the focused box, zeroes its integer and arms the next press to
        ' clear the whole grid.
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
    ''' Each GotFocus handler resets clrcounter. Moving to another box therefore cancels a pending
    ''' whole-grid clear, and the next clear press acts on the new box only.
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

    Private Sub TextBox4b_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4b.GotFocus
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
    ''' Return key: moves focus to the next box in the order 1, 2, 3, 4b, 5, 6, 7b, 8, 9, then back
    ''' to 1.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        'Return key moves cursor
        Dim returncounter As Integer = 0


        ' Focus moves right away, so without returncounter the next If would see the box just
        ' focused and move on again. The flag limits each press to one step: from TextBox1 the
        ' focus stops at TextBox2 and does not run on to TextBox3.
        If TextBox1.Focused = True And returncounter = 0 Then
            TextBox2.Focus()
            returncounter = 1
        End If

        If TextBox2.Focused = True And returncounter = 0 Then
            TextBox3.Focus()
            returncounter = 1
        End If


        If TextBox3.Focused = True And returncounter = 0 Then
            TextBox4b.Focus()
            returncounter = 1
        End If

        If TextBox4b.Focused = True And returncounter = 0 Then
            TextBox5.Focus()
            returncounter = 1
        End If

        If TextBox5.Focused = True And returncounter = 0 Then
            TextBox6.Focus()
            returncounter = 1
        End If


        If TextBox6.Focused = True And returncounter = 0 Then
            TextBox7b.Focus()
            returncounter = 1
        End If

        If TextBox7b.Focused = True And returncounter = 0 Then
            TextBox8.Focus()
            returncounter = 1
        End If


        If TextBox8.Focused = True And returncounter = 0 Then
            TextBox9.Focus()
            returncounter = 1
        End If


        ' From the last box the focus wraps to the first, so repeated presses cycle through the
        ' grid.
        If TextBox9.Focused = True And returncounter = 0 Then
            TextBox1.Focus()
            returncounter = 1
        End If


    End Sub

    ''' <summary>
    ''' Save key: turns the grid into integers, inserts one row per grid line for today and then
    ''' asks whether more sets will follow.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        'Save Button
        If savecounter = 0 Then
            savecounter = 1
            ' Empty boxes are set to "0" so the CInt calls below have a number to convert. A blank
            ' grid line is therefore stored as a row of zeros.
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

            ' The integers are re-read from the text here, so the saved values match what the
            ' boxes show even if a box changed without going through the digit keys.
            textbox1Value = CInt(TextBox1.Text)
            textbox2Value = CInt(TextBox2.Text)
            textbox3Value = CInt(TextBox3.Text)
            textbox4bValue = CInt(TextBox4b.Text)
            textbox5Value = CInt(TextBox5.Text)
            textbox6Value = CInt(TextBox6.Text)
            textbox7bValue = CInt(TextBox7b.Text)
            textbox8Value = CInt(TextBox8.Text)
            textbox9Value = CInt(TextBox9.Text)

            ' Line one goes to set, weight and reps 1, line two to 2 and line three to 3; the
            ' insert commands below use the same numbering.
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

            ' Date.Today has no time part. Every save made on the same day gets the same date
            ' value, and autofill orders rows by that date, then by exercise_id.
            workout_date = Date.Today

            Dim savemsg As MsgBoxResult
            Dim cnprimary As SqlCeConnection
            Dim thisdate As DateTime
            thisdate = workout_date
            ' The same fixed user name is written with every row this sheet saves.
            user_name = "xxx"
            ' Must match the exercise filter in autofill, or saved rows will not be found when the
            ' grid is reloaded.
            thisexercise = "Dumbbell Leg Curls"

            ' Assigned first so the Finally block can read the variable even when the Try fails
            ' before the connection exists.
            cnprimary = Nothing
            Try
                ' The file path is fixed, and the same path is used by autofill.
                cnprimary = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
                'PUTS in SET1, WT1, Reps1
                Dim Xcmd As SqlCeCommand = cnprimary.CreateCommand()
                ' The three commands come from the same connection and each owns a separate
                ' parameter collection, so their values don't overwrite each other.
                Dim Xcmd1 As SqlCeCommand = cnprimary.CreateCommand()
                Dim Xcmd2 As SqlCeCommand = cnprimary.CreateCommand()
                ' The ? markers are filled by position, so the Add calls must follow the column
                ' order user_name, date, exercise, set_number, weight, reps.
                Xcmd.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                ' The two text columns are bound as fixed-length NChar, 30 characters for the user
                ' name and 35 for the exercise.
                Xcmd.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                Xcmd.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                Xcmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                Xcmd.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                Xcmd.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                Xcmd.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                ' Parameters are looked up by the names given in Add; only their position links
                ' them to the columns.
                Xcmd.Parameters("user_name").Value = user_name
                Xcmd.Parameters("date").Value = workout_date
                Xcmd.Parameters("exercise").Value = thisexercise
                Xcmd.Parameters("set_number").Value = exSet1
                Xcmd.Parameters("weight").Value = exWeight1
                Xcmd.Parameters("reps").Value = exReps1

                ' The connection is opened once, just before the first insert, and the second and
                ' third inserts use it while it is still open.
                cnprimary.Open()
                Xcmd.ExecuteNonQuery()

                'PUTS in SET2
                Xcmd1.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"

                Xcmd1.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))

                Xcmd1.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))

                Xcmd1.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))

                Xcmd1.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                Xcmd1.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                Xcmd1.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))


                Xcmd1.Parameters("user_name").Value = user_name
                Xcmd1.Parameters("date").Value = workout_date
                Xcmd1.Parameters("exercise").Value = thisexercise
                Xcmd1.Parameters("set_number").Value = exSet2
                Xcmd1.Parameters("weight").Value = exWeight2
                Xcmd1.Parameters("reps").Value = exReps2

                ' No transaction wraps the three inserts. If a later one fails, the rows already
                ' inserted stay in the table.
                Xcmd1.ExecuteNonQuery()
                ' Third grid line, built like the first two.
                Xcmd2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"

                Xcmd2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))

                Xcmd2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))

                Xcmd2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))

                Xcmd2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                Xcmd2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                Xcmd2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                Xcmd2.Parameters("user_name").Value = user_name
                Xcmd2.Parameters("date").Value = workout_date
                Xcmd2.Parameters("exercise").Value = thisexercise
                Xcmd2.Parameters("set_number").Value = exSet3
                Xcmd2.Parameters("weight").Value = exWeight3
                Xcmd2.Parameters("reps").Value = exReps3

                ' After this third insert all three grid lines are in the table and the Try ends.
                Xcmd2.ExecuteNonQuery()
            Catch excpt As SqlCeException
                MsgBox("Your " & thisexercise & " sets could not be saved. " & excpt.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                ' Resetting the flag lets the user press save again after the failure. The Finally
                ' block still runs on Exit Sub, so the connection is closed.
                savecounter = 0
                Exit Sub
            Finally
                ' The connection is closed only when it was opened, which covers both the success
                ' path and an insert that failed after Open.
                If cnprimary.State = ConnectionState.Open Then
                    cnprimary.Close()
                End If
            End Try
            ' A YesNo box returns only Yes or No, so exactly one of the two branches below runs.
            savemsg = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")
            ' Yes: empties the grid and keeps the sheet open with focus on the first box for the
            ' next three sets.
            If savemsg = MsgBoxResult.Yes Then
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
                ' Unchecking raises CheckStateChanged when the box was checked. That handler then
                ' clears the grid again and resets checkboxcounter to 0, keeping the counter in
                ' step with the box.
                CheckBox1.CheckState = CheckState.Unchecked
                TextBox1.Focus()
            End If

            ' No: empties the grid and unchecks the box as on Yes, then hides the sheet rather
            ' than closing it.
            If savemsg = MsgBoxResult.No Then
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
            ' Reached after either answer, so the next save press is accepted again.
            savecounter = 0
        End If

    End Sub

    ''' <summary>
    ''' Alternates on each change of the checkbox: the first change fills the grid from the last
    ''' save and the next one empties it. It counts changes rather than reading CheckState, so it
    ''' matches the box only if the counter starts at 0 with the box unchecked.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        If checkboxcounter = 0 Then
            ' Autofill replaces whatever the grid held with the stored values.
            Call autofill()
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
    ''' Fills the grid with the three lines of the last save stored for this exercise.
    ''' </summary>
    Public Sub autofill()
        ' Read-order counter: 1 for the newest row, 2 and 3 for the next ones. It is still 1 after
        ' the loop only when no row was read.
        Dim counter As Integer = 1
        ' Date of the newest row. Every later row is compared with it, so only one saved day is
        ' used.
        Dim lastdate As Date
        thisexercise = "Dumbbell Leg Curls"

        ' The grid and the SET, WEIGHT and REPS fields are emptied first, so values from an
        ' earlier call can't remain in rows this read doesn't fill.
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

        Dim cnprimary As SqlCeConnection
        ' Same database file as the save, opened for the length of the read and closed after the
        ' loop.
        cnprimary = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        cnprimary.Open()
        Dim sqlcmnd As String
        ' Only these four columns are read; exercise_id is used in the ORDER BY but not returned.
        sqlcmnd = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        ' Rows saved from blank grid rows, all zeros, are read too and come back blank.
        sqlcmnd = sqlcmnd & "(exercise = ?"
        ' Rows with the same date come newest first, so the last save's three rows come first,
        ' its third line first.
        sqlcmnd = sqlcmnd & ")  ORDER BY date DESC,exercise_id DESC"

        ' The exercise name is passed as an NChar(35) parameter, bound the same way as in the
        ' insert.
        Dim SqlCmd As New SqlCeCommand(sqlcmnd, cnprimary)
        SqlCmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        SqlCmd.Parameters("exercise").Value = thisexercise
        ' The reader holds the connection until it is closed after the loop.
        Dim reader As SqlCeDataReader = SqlCmd.ExecuteReader()


        ' Only the first three rows of the latest date are used. If it has fewer than three
        ' rows, the remaining grid rows stay blank.
        While reader.Read
            ' The newest row sets the date that every following row must match.
            If counter = 1 Then lastdate = CDate(reader.Item("date"))
            ' Rows are sorted by date, so the first row with another date means the newest day's
            ' rows are used up.
            If CDate(reader.Item("date")) <> lastdate Then Exit While

            ' Rows come in reverse insert order, so the count maps back to grid lines: with a last
            ' save of ids 40, 41 and 42 for lines one to three, id 42 arrives first (counter 1)
            ' and fills SET3, 41 fills SET2 and 40 fills SET1.
            If counter = 3 Then
                SET1 = reader.Item("set_number")
                WEIGHT1 = reader.Item("weight")
                REPS1 = reader.Item("reps")
            ElseIf counter = 2 Then
                SET2 = reader.Item("set_number")
                WEIGHT2 = reader.Item("weight")
                REPS2 = reader.Item("reps")
            ElseIf counter = 1 Then
                SET3 = reader.Item("set_number")
                WEIGHT3 = reader.Item("weight")
                REPS3 = reader.Item("reps")
            End If
            ' The counter keeps rising past 3; on a day with more rows, rows four and later match
            ' no branch and change nothing.
            counter = counter + 1
        End While

        ' Both are closed before the grid is filled; the values are already held in the fields.
        reader.Close()
        cnprimary.Close()

        ' The message shows only when no row was read.
        If counter = 1 Then
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
        End If

        ' Each field is written as text, then a value of 0 is shown as an empty box.
        TextBox1.Text = CStr(SET1)
        ' The text is compared as a number, so "0" gives a blank box. A real stored value of 0
        ' also shows blank, the same as a blank line saved as zeros.
        If TextBox1.Text = 0 Then
            TextBox1.Text = ""
        End If
        TextBox2.Text = CStr(WEIGHT1)
        If TextBox2.Text = 0 Then
            TextBox2.Text = ""
        End If
        TextBox3.Text = CStr(REPS1)
        If TextBox3.Text = 0 Then
            TextBox3.Text = ""
        End If
        ' Line two of the grid, from the second newest row of that day.
        TextBox4b.Text = CStr(SET2)
        If TextBox4b.Text = 0 Then
            TextBox4b.Text = ""
        End If
        TextBox5.Text = CStr(WEIGHT2)
        If TextBox5.Text = 0 Then
            TextBox5.Text = ""
        End If
        TextBox6.Text = CStr(REPS2)
        If TextBox6.Text = 0 Then
            TextBox6.Text = ""
        End If
        ' Line three, from the newest row.
        TextBox7b.Text = CStr(SET3)
        If TextBox7b.Text = 0 Then
            TextBox7b.Text = ""
        End If
        TextBox8.Text = CStr(WEIGHT3)
        If TextBox8.Text = 0 Then
            TextBox8.Text = ""
        End If
        TextBox9.Text = CStr(REPS3)
        If TextBox9.Text = 0 Then
            TextBox9.Text = ""
        End If

    End Sub

End Class
