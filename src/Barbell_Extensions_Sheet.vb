' Runs a keypad-driven entry sheet for three lines of set number, weight and reps, saves them to a
' SQL Server Compact table, and can refill the grid from the last save. Picture boxes act as keys:
' ten append a digit to whichever of the nine text boxes has focus, one moves focus to the next
' box, one clears a box or the whole grid, and one saves. Each box's integer is mirrored in a
' textboxNValue field, but saving re-reads the box text, so the text is what gets written. Three
' counters carry state between events: clrcounter for the two-step clear, savecounter for a save
' in progress, and checkboxcounter for whether the next CheckBox1 change fills or clears the grid.
' A save inserts one row per line with today's date, and autofill reads those rows back newest
' first.
Imports System.Data.SqlServerCe
Imports PWW2006.formTracker


Partial Public Class Barbell_Extensions_Sheet

    ''' <summary>
    ''' Standard designer constructor. The controls exist only after InitializeComponent, so any
    ''' setup that touches them must come after that call.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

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
    ''' Holds 1 right after a clear press emptied a single box, so the next clear press in a row
    ''' empties every box. Any digit press or focus change sets it back to 0.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' Holds 1 while a save is running. A save press while it is 1 does nothing, and it returns to
    ''' 0 when the save finishes or fails.
    ''' </summary>
    Dim savecounter As Integer = 0

    ''' <summary>
    ''' Values bound to the insert parameters. Only the save handler sets them, except thisexercise,
    ''' which autofill also sets before querying.
    ''' </summary>
    Dim user_name As String
    Dim workout_date As Date
    Dim thisexercise As String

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
    ''' Counts CheckBox1 changes modulo two. 0 means the next change runs autofill, and 1 means it
    ''' clears the grid. It follows the number of changes, not the actual check state.
    ''' </summary>
    Dim checkboxcounter As Integer = 0

    ''' <summary>
    ''' These hold what autofill read, with slot 1 taking the first line of the last save.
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
    ''' Opens a fresh WorkoutWizard. An instance already held in frmWorkoutWizard is closed before
    ''' the reference is replaced, so the old form is not left open when a new one is created.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If frmWorkoutWizard Is Nothing Then
            frmWorkoutWizard = New WorkoutWizard()
        Else
            frmWorkoutWizard.Close()
            frmWorkoutWizard = New WorkoutWizard()
        End If
        frmWorkoutWizard.Show()
    End Sub

    ''' <summary>
    ''' Puts focus on the first box so keypad presses land there without a tap first. The digit
    ''' handlers do nothing while no box has focus.
    ''' </summary>
    Private Sub Barbell_Extensions_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Key 1 appends its digit to the focused box, then refreshes that box's integer mirror. Only
    ''' the branch for the box with focus runs, and with none focused the press changes nothing.
    ''' clrcounter goes to 0 so a clear press that follows empties only one box.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "1"
            ' The text is compared with 10000 as a number through VB's implicit conversion. For
            ' example, "1000" becomes "10001", which is above 10000, so the box restarts at "1".
            ' Box values therefore stay between 0 and 10000.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If
            ' CInt reads the text exactly as the box now shows it. A leading zero, as in "01",
            ' stays in the text but gives 1 here.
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
    ''' Key 2, with the same steps as key 1. For example, "5000" becomes "50002", which is above the
    ''' limit, so the box shows "2" and its mirror becomes 2.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "2"
            ' The reset replaces the whole entry with the pressed digit, not just the last digit,
            ' so the user starts the number over.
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
    ''' Key 3. For example, "999" becomes "9993", which is still under 10000, so the text keeps
    ''' growing and the mirror becomes 9993.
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
    ''' Key 4, same steps. An empty box becomes "4", since appending to an empty string gives just
    ''' the digit.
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
    ''' Key 5. For example, "2000" becomes "20005", which is over 10000, so the box restarts at "5".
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
    ''' Key 6. Only the focused box is touched, so the other eight boxes and their mirrors stay as
    ''' they were.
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
    ''' Key 7. For example, "1500" becomes "15007", which exceeds 10000, so the entry restarts at
    ''' "7".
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
    ''' Key 8. For example, "100" becomes "1008", which is below the limit, so it is kept and
    ''' mirrored as 1008.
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
    ''' Key 9. For example, "9999" becomes "99999", which exceeds 10000, so the box restarts at "9".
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
    ''' Key 0. For example, "1000" becomes "10000", which is not above 10000, so it is kept. That
    ''' makes 10000 the largest value a box can hold.
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "0"
            ' A reset here leaves "0", which CInt reads as 0. Pressing 0 again then gives "00",
            ' which also reads as 0.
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
    ''' Two-step clear. The first press empties only the focused box and sets clrcounter. A second
    ''' press in a row empties all nine boxes. An empty box counts as 0 both in the mirrors and when
    ''' saved.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        ' The full clear runs before the single-box checks below, so both can happen on the same
        ' press.
        If clrcounter = 1 Then
            'All textboxes back to 0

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

            ' When focus lands on TextBox1, its GotFocus handler zeroes clrcounter. The TextBox1
            ' branch below then also runs, emptying it again and leaving clrcounter at 1, so a
            ' further press clears the whole grid again.
            TextBox1.Focus()

        End If
        ' At most one of these branches matches, because only the box that holds focus reports
        ' Focused.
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
    ''' Moving into any box cancels a pending full clear, so the two-step clear starts over in the
    ''' new box.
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
    ''' Next-box key. It moves focus in the order 1, 2, 3, 4b, 5, 6, 7b, 8, 9, and from 9 it wraps
    ''' back to 1. With no box focused, the press does nothing.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' focuscheck limits each press to one move. If Focus() moves focus at once, the next If
        ' would otherwise see the new box as Focused and move on again. A press from TextBox1
        ' would then pass through every box and end on TextBox1.
        Dim focuscheck As Integer = 0
        If TextBox1.Focused = True And focuscheck = 0 Then
            TextBox2.Focus()
            focuscheck = 1
        End If
        If TextBox2.Focused = True And focuscheck = 0 Then
            TextBox3.Focus()
            focuscheck = 1
        End If
        If TextBox3.Focused = True And focuscheck = 0 Then
            TextBox4b.Focus()
            focuscheck = 1
        End If
        If TextBox4b.Focused = True And focuscheck = 0 Then
            TextBox5.Focus()
            focuscheck = 1
        End If
        If TextBox5.Focused = True And focuscheck = 0 Then
            TextBox6.Focus()
            focuscheck = 1
        End If
        If TextBox6.Focused = True And focuscheck = 0 Then
            TextBox7b.Focus()
            focuscheck = 1
        End If
        If TextBox7b.Focused = True And focuscheck = 0 Then
            TextBox8.Focus()
            focuscheck = 1
        End If
        If TextBox8.Focused = True And focuscheck = 0 Then
            TextBox9.Focus()
            focuscheck = 1
        End If
        If TextBox9.Focused = True And focuscheck = 0 Then
            TextBox1.Focus()
            focuscheck = 1
        End If
    End Sub

    ''' <summary>
    ''' Save key. Blank boxes become "0", every box is parsed, and the three lines are inserted as
    ''' three rows with the same user name, date and exercise. After success the user either clears
    ''' the grid for more sets or hides the form. On a database error the grid keeps its contents,
    ''' so the save can be tried again.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        If savecounter = 0 Then
            savecounter = 1

            ' Assigning the Integer 0 to Text stores "0", so CInt below never gets an empty
            ' string. A blank line is saved as 0, 0, 0, and autofill later shows it as blank
            ' boxes.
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

            ' The text, not the mirror fields, is what gets saved. So values that autofill wrote
            ' into the boxes, without touching the mirrors, are saved as shown.
            textbox1Value = CInt(TextBox1.Text)
            textbox2Value = CInt(TextBox2.Text)
            textbox3Value = CInt(TextBox3.Text)
            textbox4bValue = CInt(TextBox4b.Text)
            textbox5Value = CInt(TextBox5.Text)
            textbox6Value = CInt(TextBox6.Text)
            textbox7bValue = CInt(TextBox7b.Text)
            textbox8Value = CInt(TextBox8.Text)
            textbox9Value = CInt(TextBox9.Text)

            exSet1 = textbox1Value
            exWeight1 = textbox2Value
            exReps1 = textbox3Value
            exSet2 = textbox4bValue
            exWeight2 = textbox5Value
            exReps2 = textbox6Value
            exSet3 = textbox7bValue
            exWeight3 = textbox8Value
            exReps3 = textbox9Value

            'write to SQL db
            exSet1 = textbox1Value
            exWeight1 = textbox2Value
            exReps1 = textbox3Value
            exSet2 = textbox4bValue
            exWeight2 = textbox5Value
            exReps2 = textbox6Value
            exSet3 = textbox7bValue
            exWeight3 = textbox8Value
            exReps3 = textbox9Value

            Dim mydate As Date
            ' Today carries no time of day, so every save on the same day gets the same date
            ' value. autofill tells those saves apart by exercise_id.
            mydate = Today
            workout_date = mydate

            ' Every row is stored under this user name and exercise string. autofill filters on
            ' the same exercise string, so the two strings must match exactly or saved rows will
            ' not be found.
            user_name = "xxx"
            thisexercise = "Barbell Extensions"

            Dim myPrompt As MsgBoxResult

            Dim myCn As SqlCeConnection = Nothing
            Try
                ' One connection serves all three commands. It is opened just before the first
                ' insert, and the Finally block closes it on both the success and the error path.
                myCn = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")


                'INSERT dword line 1
                Dim myCmd1 As SqlCeCommand = myCn.CreateCommand()
                ' Each line gets its own command and parameter set, and the three inserts run one
                ' after another on the single open connection.
                Dim myCmd2 As SqlCeCommand = myCn.CreateCommand()
                Dim myCmd3 As SqlCeCommand = myCn.CreateCommand()
                ' The values are bound to positional ? markers in the order the parameters are
                ' added. The names only let Item() find each parameter. Changing the add order
                ' changes which column gets which value.
                myCmd1.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                myCmd1.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                myCmd1.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                myCmd1.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                myCmd1.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                myCmd1.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                myCmd1.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                myCmd1.Parameters.Item("user_name").Value = user_name
                myCmd1.Parameters.Item("date").Value = workout_date
                myCmd1.Parameters.Item("exercise").Value = thisexercise
                myCmd1.Parameters.Item("set_number").Value = exSet1
                myCmd1.Parameters.Item("weight").Value = exWeight1
                myCmd1.Parameters.Item("reps").Value = exReps1
                ' Open must come before the first ExecuteNonQuery. The second and third commands
                ' reuse the connection while it is open.
                myCn.Open()
                myCmd1.ExecuteNonQuery()

                'INSERT dword line 2
                myCmd2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                myCmd2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                myCmd2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                myCmd2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                myCmd2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                myCmd2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                myCmd2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                myCmd2.Parameters.Item("user_name").Value = user_name
                myCmd2.Parameters.Item("date").Value = workout_date
                myCmd2.Parameters.Item("exercise").Value = thisexercise
                myCmd2.Parameters.Item("set_number").Value = exSet2
                myCmd2.Parameters.Item("weight").Value = exWeight2
                myCmd2.Parameters.Item("reps").Value = exReps2
                ' The rows are written one by one with no transaction around them. If this insert
                ' or the next one throws, rows already written stay in the table.
                myCmd2.ExecuteNonQuery()


                'INSERT dword line 3
                myCmd3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                myCmd3.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                myCmd3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                myCmd3.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                myCmd3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                myCmd3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                myCmd3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                myCmd3.Parameters.Item("user_name").Value = user_name
                myCmd3.Parameters.Item("date").Value = workout_date
                myCmd3.Parameters.Item("exercise").Value = thisexercise
                myCmd3.Parameters.Item("set_number").Value = exSet3
                myCmd3.Parameters.Item("weight").Value = exWeight3
                myCmd3.Parameters.Item("reps").Value = exReps3
                myCmd3.ExecuteNonQuery()

            Catch ex As SqlCeException
                ' Only SqlCeException is caught here. savecounter goes back to 0 so the save key
                ' works again, and Return skips the prompt below. The Finally block still runs and
                ' closes the connection if it is open.
                MsgBox("Your " & thisexercise & " sets could not be saved. " & ex.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                savecounter = 0
                Return


            Finally
                If myCn.State = ConnectionState.Open Then
                    myCn.Close()
                End If
            End Try

            ' Reached only after all three inserts have succeeded.
            myPrompt = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")

            ' Yes keeps the form open with a blank grid for the next sets. If CheckBox1 was
            ' checked, unchecking it fires its change handler, which clears the grid again and
            ' puts checkboxcounter back to 0, so the next check runs autofill.
            If myPrompt = MsgBoxResult.Yes Then

                'All textboxes back to 0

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
                CheckBox1.CheckState = System.Windows.Forms.CheckState.Unchecked
                TextBox1.Focus()
            End If

            ' No blanks the grid and unchecks CheckBox1 in the same way, then hides the form
            ' instead of closing it. The fields, including the counters, keep their values for the
            ' next time the form is shown.
            If myPrompt = MsgBoxResult.No Then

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
                CheckBox1.CheckState = System.Windows.Forms.CheckState.Unchecked
                Me.Hide()
            End If
            ' Reset after either answer so the next save press is accepted.
            savecounter = 0

        End If
    End Sub

    ''' <summary>
    ''' The first change fills the grid from the last save, and the next change clears all nine
    ''' boxes. Example: checking with the counter at 0 runs autofill and sets the counter to 1.
    ''' Unchecking with the counter at 1 clears the grid and sets it back to 0. Code that sets
    ''' CheckState also lands here whenever the state actually changes.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        If checkboxcounter = 0 Then
            ' autofill runs before the counter moves. If it throws, checkboxcounter stays at 0 and
            ' the next change tries autofill again.
            autofill()
            checkboxcounter = checkboxcounter + 1
        Else
            ' The clear empties text and mirrors alike, so a save right after it writes 0, 0, 0
            ' for every line.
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
    ''' This fills the grid with the three lines of the last save of thisexercise. If no
    ''' row is found, the user gets a message and the boxes stay blank.
    ''' </summary>
    Public Sub autofill()
        ' counter is the 1-based position of the row being read from the newest date. After the
        ' loop it is one more than the number of rows used.
        Dim counter As Integer = 1

        ' Set here because autofill can run before any save has set thisexercise.
        thisexercise = "Barbell Extensions"

        ' Slots start at 0, so any slot that no row fills becomes a blank box below.
        SET1 = 0
        WEIGHT1 = 0
        REPS1 = 0
        SET2 = 0
        WEIGHT2 = 0
        REPS2 = 0
        SET3 = 0
        WEIGHT3 = 0
        REPS3 = 0

        ' The boxes are blanked before the query, so nothing from the earlier entry remains if the
        ' query throws or returns no rows.
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""

        ' The connection has no Try block around it. A database error here propagates to
        ' CheckBox1_CheckStateChanged.
        Dim sqlConn As New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        sqlConn.Open()
        ' This query picks the last save for the exercise. Rows sort newest date first, then
        ' newest row first, and the loop below keeps only the first three rows of the newest date.
        ' Each save writes its three lines, blank ones as 0/0/0. Example: today set 1 is saved with
        ' weight 50 and reps 8, and sets 2 and 3 are left blank, which stores (1,50,8), (0,0,0)
        ' and (0,0,0). The query then returns (0,0,0), (0,0,0), (1,50,8), then older rows.
        Dim sql As String = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        sql = sql & "(exercise = ?"
        sql = sql & ")  ORDER BY date DESC,exercise_id DESC"

        Dim cmd As New SqlCeCommand(sql, sqlConn)
        ' The exercise parameter has the same type and length as in the insert, so the filter
        ' compares values stored the same way.
        cmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        cmd.Parameters.Item("exercise").Value = thisexercise
        Dim datareader As SqlCeDataReader = cmd.ExecuteReader
        ' Only the first three rows fill slots, the third line first. A row from an older date
        ' ends the loop, and any further rows of the newest date are read and skipped.
        Dim lastDate As Date
        Do While datareader.Read
            If counter = 1 Then
                ' The first row fixes the newest date, and each later row is compared with it.
                lastDate = CDate(datareader.Item("date"))
            ElseIf CDate(datareader.Item("date")) <> lastDate Then
                Exit Do
            End If
            If counter = 3 Then
                ' Item returns Object, and assigning it to the Integer slot converts it
                ' implicitly.
                SET1 = datareader.Item("set_number")
                WEIGHT1 = datareader.Item("weight")
                REPS1 = datareader.Item("reps")
            ElseIf counter = 2 Then
                SET2 = datareader.Item("set_number")
                WEIGHT2 = datareader.Item("weight")
                REPS2 = datareader.Item("reps")
            ElseIf counter = 1 Then
                SET3 = datareader.Item("set_number")
                WEIGHT3 = datareader.Item("weight")
                REPS3 = datareader.Item("reps")

            End If
            counter = counter + 1
        Loop

        ' The reader closes first, then the connection. Both are closed before the boxes are
        ' filled.
        datareader.Close()
        sqlConn.Close()

        ' The message appears only when no row was read, so the boxes stay blank.
        If counter = 1 Then
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
        End If

        ' The Integer is written as text, and the numeric comparison turns 0 into a blank box. A
        ' set typed as 0 therefore reloads blank, just like an empty box. The mirrors are not
        ' updated here, which does not matter for saving because the save handler re-reads the
        ' text.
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

        TextBox7b.Text = SET3
        If TextBox7b.Text = 0 Then
            TextBox7b.Text = ""
        End If

        TextBox8.Text = WEIGHT3
        If TextBox8.Text = 0 Then
            TextBox8.Text = ""
        End If

        ' With no rows read, every slot is still 0, so all nine boxes end up blank.
        TextBox9.Text = REPS3
        If TextBox9.Text = 0 Then
            TextBox9.Text = ""
        End If


    End Sub


End Class
