' Runs a data-entry form for one exercise, where nine text boxes laid out as three rows of set
' number, weight and reps are filled by clicking on-screen digit pictures rather than by typing.
' The digit handlers append to whichever box has focus. A delete picture clears one box, or all of
' them on a second press, and a next picture steps focus through the boxes in a fixed cycle. The
' save picture inserts the three rows into the workout_ppc table of a SQL Server CE file, asks
' whether more sets follow, and then clears the form. Checking CheckBox1 calls autofill, which
' reads the newest save for this exercise back into the boxes, and unchecking clears them. State
' is shared through form fields: clrcounter links delete presses to digit presses and focus
' changes, savecounter guards the save, and checkboxcounter decides whether a check-state change
' fills or clears.
Partial Public Class Dumbbell_Presses_Sheet

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''''''Start Class variables'''''''''''''''
    Dim textbox1Value As Integer
    ''' <summary>
    ''' Together with textbox1Value above, the nine textbox…Value fields mirror the nine boxes as
    ''' integers and are updated by each digit press, delete and save. The save recomputes them from
    ''' the box text before using them, and autofill sets only the text, so the text is what
    ''' actually gets saved.
    ''' </summary>
    Dim textbox2Value As Integer
    Dim textbox3Value As Integer
    Dim textbox4bValue As Integer
    Dim textbox5Value As Integer
    Dim textbox6Value As Integer
    Dim textbox7bValue As Integer
    Dim textbox8Value As Integer
    Dim textbox9Value As Integer
    ''' <summary>
    ''' clrcounter is 1 only right after a delete press that cleared the focused box. Any digit
    ''' press or any box gaining focus sets it back to 0, so only two delete presses in a row clear
    ''' all nine boxes.
    ''' </summary>
    Dim clrcounter As Integer = 0
    Dim savecounter As Integer = 0
    Dim user_name As String
    ''' <summary>
    ''' Set on each save and bound as the date parameter of all three inserts.
    ''' </summary>
    Dim workout_date As DateTime
    ''' <summary>
    ''' Holds the exercise text used as the exercise column value on save, as the filter value in
    ''' autofill, and in the message texts. Both the save and autofill assign it before use.
    ''' </summary>
    Dim thisexercise As String
    ''' <summary>
    ''' The nine ex… fields carry the values bound to the three inserts: exSet1, exWeight1 and
    ''' exReps1 come from the top row of boxes, the …2 fields from the middle row and the …3 fields
    ''' from the bottom row.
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
    ''' checkboxcounter alternates between 0 and 1 on each CheckBox1 state change. At 0 the change
    ''' fills the boxes through autofill, and at 1 it clears them. This matches the check box only
    ''' while checking and unchecking alternate from an unchecked start.
    ''' </summary>
    Dim checkboxcounter As Integer = 0
    ''' <summary>
    ''' The three lines of the last save read by autofill, in the same set, weight and reps layout
    ''' as the boxes.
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

    ''''''End Class variables'''''''''''''''

    Public Shared Sub Main()
        ' Entry point that runs a new instance of this form as the application's main form, so the
        ' message loop ends when that form closes.
        System.Windows.Forms.Application.Run(New Dumbbell_Presses_Sheet)
    End Sub
    ''' <summary>
    ''' Keeps at most one WorkoutWizard open through the shared formTracker.frmWorkoutWizard slot.
    ''' An existing one is closed and replaced by a fresh instance, so each click shows a newly
    ''' built wizard rather than reusing the old one.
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
    ''' Puts focus in the top-left set box, so the digit pictures have a target as soon as the form
    ''' appears.
    ''' </summary>
    Private Sub Dumbbell_Presses_Sheet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Focus()
    End Sub
    ''' <summary>
    ''' Digit 1 key. Each digit handler resets clrcounter, so a later delete press counts as a first
    ''' press, and appends its digit to whichever box has focus. Only one box can be focused, so at
    ''' most one branch runs, and nothing happens when no box has focus. For example, if TextBox2
    ''' holds "25" and has focus, a press gives "251", which is not above 10000, so textbox2Value
    ''' becomes 251.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "1"
            ' The string is compared to a number, so Visual Basic converts the text to a number
            ' first. Once appending would go past 10000, the box restarts with just the pressed
            ' digit. For example, "1000" followed by 1 gives "10001", which becomes "1", while
            ' "1000" followed by 0 gives "10000", which is kept. No box ever holds more than 10000
            ' through these keys.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If
            ' Keeps the integer mirror in step with the text after every press, including after
            ' the restart above.
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "1"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "1"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "1"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "1"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "1"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "1"
            End If
            textbox4bValue = CInt(TextBox4b.Text)

        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "1"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "1"
            End If
            textbox5Value = CInt(TextBox5.Text)

        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "1"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "1"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "1"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "1"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "1"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "1"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "1"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "1"
            End If
            textbox9Value = CInt(TextBox9.Text)

        End If
    End Sub
    ''' <summary>
    ''' Digit 2 key. Same steps as the digit 1 handler with "2" appended, so "999" becomes "9992",
    ''' while "9999" becomes "99992", which exceeds 10000 and restarts the box as "2".
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "2"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "2"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "2"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "2"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "2"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "2"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "2"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "2"
            End If
            textbox4bValue = CInt(TextBox4b.Text)

        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "2"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "2"
            End If
            textbox5Value = CInt(TextBox5.Text)

        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "2"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "2"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "2"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "2"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "2"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "2"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "2"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "2"
            End If
            textbox9Value = CInt(TextBox9.Text)

        End If

    End Sub
    ''' <summary>
    ''' Digit 3 key, working as the digit 1 handler does. Pressing it with focus in TextBox7b
    ''' appends to the bottom row's set number.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "3"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "3"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "3"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "3"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "3"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "3"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "3"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "3"
            End If
            textbox4bValue = CInt(TextBox4b.Text)

        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "3"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "3"
            End If
            textbox5Value = CInt(TextBox5.Text)

        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "3"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "3"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "3"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "3"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "3"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "3"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "3"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "3"
            End If
            textbox9Value = CInt(TextBox9.Text)

        End If

    End Sub
    ''' <summary>
    ''' Digit 4 key, following the same append, limit-and-restart and mirror-update steps as the
    ''' other digit handlers.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "4"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "4"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "4"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "4"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "4"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "4"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "4"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "4"
            End If
            textbox4bValue = CInt(TextBox4b.Text)

        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "4"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "4"
            End If
            textbox5Value = CInt(TextBox5.Text)

        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "4"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "4"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "4"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "4"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "4"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "4"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "4"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "4"
            End If
            textbox9Value = CInt(TextBox9.Text)

        End If

    End Sub
    ''' <summary>
    ''' Digit 5 key, same steps as the other digit handlers. For example, "1234" becomes "12345",
    ''' which exceeds 10000, so the box restarts as "5".
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "5"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "5"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "5"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "5"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "5"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "5"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "5"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "5"
            End If
            textbox4bValue = CInt(TextBox4b.Text)

        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "5"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "5"
            End If
            textbox5Value = CInt(TextBox5.Text)

        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "5"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "5"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "5"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "5"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "5"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "5"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "5"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "5"
            End If
            textbox9Value = CInt(TextBox9.Text)

        End If

    End Sub
    ''' <summary>
    ''' Digit 6 key. Like every digit handler, it zeroes clrcounter first, so a delete, then 6, then
    ''' delete again clears only the focused box twice and never the whole form.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "6"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "6"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "6"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "6"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "6"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "6"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "6"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "6"
            End If
            textbox4bValue = CInt(TextBox4b.Text)

        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "6"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "6"
            End If
            textbox5Value = CInt(TextBox5.Text)

        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "6"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "6"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "6"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "6"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "6"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "6"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "6"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "6"
            End If
            textbox9Value = CInt(TextBox9.Text)

        End If

    End Sub
    ''' <summary>
    ''' Digit 7 key, same steps as the digit 1 handler with "7" appended.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "7"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "7"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "7"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "7"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "7"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "7"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "7"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "7"
            End If
            textbox4bValue = CInt(TextBox4b.Text)

        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "7"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "7"
            End If
            textbox5Value = CInt(TextBox5.Text)

        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "7"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "7"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "7"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "7"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "7"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "7"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "7"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "7"
            End If
            textbox9Value = CInt(TextBox9.Text)

        End If

    End Sub
    ''' <summary>
    ''' Digit 8 key, same steps as the digit 1 handler with "8" appended.
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "8"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "8"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "8"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "8"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "8"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "8"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "8"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "8"
            End If
            textbox4bValue = CInt(TextBox4b.Text)

        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "8"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "8"
            End If
            textbox5Value = CInt(TextBox5.Text)

        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "8"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "8"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "8"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "8"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "8"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "8"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "8"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "8"
            End If
            textbox9Value = CInt(TextBox9.Text)

        End If

    End Sub
    ''' <summary>
    ''' Digit 9 key, same steps as the digit 1 handler. "9999" is the largest run of nines kept,
    ''' since one more 9 gives 99999 and restarts the box as "9".
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "9"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "9"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "9"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "9"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "9"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "9"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "9"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "9"
            End If
            textbox4bValue = CInt(TextBox4b.Text)

        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "9"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "9"
            End If
            textbox5Value = CInt(TextBox5.Text)

        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "9"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "9"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "9"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "9"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "9"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "9"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "9"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "9"
            End If
            textbox9Value = CInt(TextBox9.Text)

        End If

    End Sub
    ''' <summary>
    ''' Digit 0 key. On an empty box it gives "0", and a later digit keeps the leading zero in the
    ''' text: "0" then 7 shows "07" while textbox1Value is 7. "1000" then 0 gives "10000", which
    ''' stays because the test is strictly greater. "10000" then 0 gives 100000, which exceeds the
    ''' limit, so the box restarts as "0".
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "0"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "0"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "0"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "0"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "0"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "0"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "0"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "0"
            End If
            textbox4bValue = CInt(TextBox4b.Text)

        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "0"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "0"
            End If
            textbox5Value = CInt(TextBox5.Text)

        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "0"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "0"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "0"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "0"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "0"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "0"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "0"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "0"
            End If
            textbox9Value = CInt(TextBox9.Text)

        End If

    End Sub
    ''' <summary>
    ''' Two-stage clear. A first press empties only the focused box and arms clrcounter. A second
    ''' press with no digit press or focus change in between empties all nine boxes and their
    ''' integer mirrors.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click ' delete button
        ' Only reached when the previous event was a delete press, because digit presses and focus
        ' changes set clrcounter back to 0.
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

            ' Moving focus here raises TextBox1's GotFocus handler, which zeroes clrcounter. The
            ' per-box checks below still run afterwards, so if TextBox1 now has focus it is
            ' cleared again and clrcounter ends at 1, and a third press repeats the clear-all.
            TextBox1.Focus()
        End If
        ' First-stage press: clear whichever box has focus and arm the clear-all for the next
        ' press.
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
    ''' Every GotFocus handler zeroes clrcounter, so moving to another box, whether by tapping it or
    ''' through the next picture, cancels an armed clear-all.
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
    ''' Next key. Moves focus one box along the order 1, 2, 3, 4b, 5, 6, 7b, 8, 9 and wraps from 9
    ''' back to 1.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        Dim flag As Integer = 0
        ' flag stops the chain after one move. Focusing TextBox2 makes TextBox2.Focused true, so
        ' without flag the next check would move on to TextBox3 and so on, and one press would
        ' race to the end of the list.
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
        ' Wraps from the last reps box back to the first set box. Because flag is already 1 when
        ' TextBox1 was the start, a press on TextBox1 never reaches this branch.
        If TextBox9.Focused = True And flag = 0 Then
            TextBox1.Focus()
            flag = 1
        End If

    End Sub

    ''' <summary>
    ''' Save key. Turns the nine boxes into three database rows, then asks whether more sets follow
    ''' and clears the form either way. A box left blank is saved as 0.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        'Start new Workout Data Entry here

        If savecounter = 0 Then
            ' savecounter is 1 while a save runs and goes back to 0 at the end or when the save
            ' fails. A click handled while it is 1 does nothing.
            savecounter = 1
            ' A blank box is filled with "0" before conversion, since CInt of an empty string
            ' would raise an error. The zero also shows on screen until the boxes are cleared
            ' after the save.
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

            'common variables
            textbox1Value = CInt(TextBox1.Text)
            textbox2Value = CInt(TextBox2.Text)
            textbox3Value = CInt(TextBox3.Text)
            textbox4bValue = CInt(TextBox4b.Text)
            textbox5Value = CInt(TextBox5.Text)
            textbox6Value = CInt(TextBox6.Text)
            textbox7bValue = CInt(TextBox7b.Text)
            textbox8Value = CInt(TextBox8.Text)
            textbox9Value = CInt(TextBox9.Text)

            ' Maps the boxes row by row onto the three inserts: boxes 1 to 3 go to the first row,
            ' 4b to 6 to the second row, and 7b to 9 to the third row. Within each row the order
            ' is set, weight, reps.
            exSet1 = textbox1Value    'save set
            exWeight1 = textbox2Value   ' save weight
            exReps1 = textbox3Value    'save reps
            exSet2 = textbox4bValue    'save set
            exWeight2 = textbox5Value   ' save weight
            exReps2 = textbox6Value   'save reps
            exSet3 = textbox7bValue    'save set
            exWeight3 = textbox8Value   ' save weight
            exReps3 = textbox9Value    'save reps

            exSet1 = textbox1Value    'save set
            exWeight1 = textbox2Value   ' save weight
            exReps1 = textbox3Value    'save reps
            exSet2 = textbox4bValue    'save set
            exWeight2 = textbox5Value   ' save weight
            exReps2 = textbox6Value   'save reps
            exSet3 = textbox7bValue    'save set
            exWeight3 = textbox8Value   ' save weight
            exReps3 = textbox9Value    'save reps
            ' Date.Today has no time part, so every save on one day gets the same date. Autofill
            ' then tells saves of that day apart by row order.
            workout_date = Date.Today 'save workout date

            ' Receives the Yes or No answer from the question shown after a successful save.
            Dim result As MsgBoxResult

            'assign data to variables user_name,workout_date, exercise
            user_name = "xxx"
            Dim wdate As DateTime = workout_date
            ' Used as the exercise column value and must match the text autofill filters on, or
            ' autofill will not find these rows.
            thisexercise = "Dumbbell Presses"

            ' Starts as Nothing so the Finally block can still refer to the variable.
            Dim conn As SqlServerCe.SqlCeConnection = Nothing

            Try
                ' Opens the SQL Server CE database file at this fixed path. Autofill uses the same
                ' file, spelled without the spaces around the equals sign.
                conn = New SqlServerCe.SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")

                ' Create the SqlCeCommand object, and Set Parameters
                Dim cmd As SqlServerCe.SqlCeCommand = conn.CreateCommand
                ' All three commands share one connection, so opening it once before the first
                ' insert serves all three.
                Dim cmd2 As SqlServerCe.SqlCeCommand = conn.CreateCommand
                Dim cmd3 As SqlServerCe.SqlCeCommand = conn.CreateCommand


                'Set SQL Command Text for Parameterized Insert
                cmd.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"

                ' The insert uses positional ? markers, so the parameters must be added in the
                ' same order as the column list. The names are used only to look up each parameter
                ' when its value is set. The sizes 30 and 35 match the NChar sizes used for the
                ' same columns in autofill.
                cmd.Parameters.Add(New SqlServerCe.SqlCeParameter("user_name", SqlDbType.NChar, 30))
                cmd.Parameters.Add(New SqlServerCe.SqlCeParameter("date", SqlDbType.DateTime))
                cmd.Parameters.Add(New SqlServerCe.SqlCeParameter("exercise", SqlDbType.NChar, 35))
                cmd.Parameters.Add(New SqlServerCe.SqlCeParameter("set_number", SqlDbType.Int))
                cmd.Parameters.Add(New SqlServerCe.SqlCeParameter("weight", SqlDbType.Int))
                cmd.Parameters.Add(New SqlServerCe.SqlCeParameter("reps", SqlDbType.Int))

                'set parameter Values 1
                cmd.Parameters.Item("user_name").Value = user_name
                ' The date comes from Date.Today, so all three rows of one save share the same
                ' date. Autofill relies on that shared date to group them.
                cmd.Parameters.Item("date").Value = workout_date
                cmd.Parameters.Item("exercise").Value = thisexercise
                cmd.Parameters.Item("set_number").Value = exSet1
                cmd.Parameters.Item("weight").Value = exWeight1
                cmd.Parameters.Item("reps").Value = exReps1

                ' Opened only after the first command is fully prepared and just before the first
                ' execute. The second and third commands run on this already open connection.
                conn.Open()
                ' Inserts the top row. The three inserts run one after another without a
                ' transaction, so if a later insert raises an error, the rows already inserted
                ' stay in the table.
                cmd.ExecuteNonQuery()

                'set parameter Values 2
                cmd2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"

                cmd2.Parameters.Add(New SqlServerCe.SqlCeParameter("user_name", SqlDbType.NChar, 30))
                cmd2.Parameters.Add(New SqlServerCe.SqlCeParameter("date", SqlDbType.DateTime))
                cmd2.Parameters.Add(New SqlServerCe.SqlCeParameter("exercise", SqlDbType.NChar, 35))
                cmd2.Parameters.Add(New SqlServerCe.SqlCeParameter("set_number", SqlDbType.Int))
                cmd2.Parameters.Add(New SqlServerCe.SqlCeParameter("weight", SqlDbType.Int))
                cmd2.Parameters.Add(New SqlServerCe.SqlCeParameter("reps", SqlDbType.Int))

                cmd2.Parameters.Item("user_name").Value = user_name
                cmd2.Parameters.Item("date").Value = workout_date
                cmd2.Parameters.Item("exercise").Value = thisexercise
                cmd2.Parameters.Item("set_number").Value = exSet2
                cmd2.Parameters.Item("weight").Value = exWeight2
                cmd2.Parameters.Item("reps").Value = exReps2

                ' Inserts the middle row, after the top row, so its exercise_id sorts after the
                ' first row's id for the same date.
                cmd2.ExecuteNonQuery()

                'set parameter Values 3
                cmd3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"

                cmd3.Parameters.Add(New SqlServerCe.SqlCeParameter("user_name", SqlDbType.NChar, 30))
                cmd3.Parameters.Add(New SqlServerCe.SqlCeParameter("date", SqlDbType.DateTime))
                cmd3.Parameters.Add(New SqlServerCe.SqlCeParameter("exercise", SqlDbType.NChar, 35))
                cmd3.Parameters.Add(New SqlServerCe.SqlCeParameter("set_number", SqlDbType.Int))
                cmd3.Parameters.Add(New SqlServerCe.SqlCeParameter("weight", SqlDbType.Int))
                cmd3.Parameters.Add(New SqlServerCe.SqlCeParameter("reps", SqlDbType.Int))

                cmd3.Parameters.Item("user_name").Value = user_name
                cmd3.Parameters.Item("date").Value = workout_date
                cmd3.Parameters.Item("exercise").Value = thisexercise
                cmd3.Parameters.Item("set_number").Value = exSet3
                cmd3.Parameters.Item("weight").Value = exWeight3
                cmd3.Parameters.Item("reps").Value = exReps3


                ' Inserts the bottom row last. Autofill reads rows newest first, so this row is
                ' the first one it reads.
                cmd3.ExecuteNonQuery()


            Catch ex As SqlServerCe.SqlCeException
                ' Only SqlCeException is handled here. The message includes the provider's error
                ' text, and savecounter is cleared so the user can press save again. The boxes
                ' keep their values, including any blanks already turned into "0".
                MsgBox("Your " + thisexercise + " sets could not be saved. " + ex.Message, 0, "Workout Wizard")
                savecounter = 0
                ' Leaves before the question and the clearing steps. The Finally block below still
                ' runs and closes the connection if it is open.
                Exit Sub
            Finally
                ' Runs on success and on the handled failure, and only closes a connection that
                ' actually reached the open state.
                If conn.State = ConnectionState.Open Then
                    conn.Close()
                End If
            End Try

            ' Style 4 is Yes/No, so result is always one of the two branches below. Both clear the
            ' boxes, and only No hides the form.
            result = MsgBox("Your " + thisexercise + " sets have been saved. Will you be adding more sets for this exercise?", 4, "Workout Wizard")

            ' Clears everything for another entry on this form. Unchecking CheckBox1 raises its
            ' CheckStateChanged handler only if the box was checked. In that case checkboxcounter
            ' is 1, so the handler's clearing branch runs and sets the counter back to 0, which
            ' keeps the next check an autofill.
            If result = MsgBoxResult.Yes Then
                'delete text in all textboxes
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


                'Uncheck the checkbox1
                Me.CheckBox1.CheckState = CheckState.Unchecked
                ' Returns focus to the first set box so digit presses start the next entry there.
                TextBox1.Focus()
            End If

            ' Same clearing and unchecking as the Yes branch, followed by hiding the form.
            If result = MsgBoxResult.No Then
                'delete text in all textboxes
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


                'Uncheck the checkbox1
                Me.CheckBox1.CheckState = CheckState.Unchecked
                ' Hide keeps this instance and its fields alive. Execution continues to the next
                ' step, so savecounter is still reset after the form disappears.
                Me.Hide()
            End If
            ' Reached only after a successful save. The failure path resets savecounter in the
            ' Catch block instead.
            savecounter = 0 ' end of workout record entry
        End If


        '''''''''''''''''' End of Workout Data Entry '''''''''''''''''

    End Sub
    ''' <summary>
    ''' Runs on every check-state change, whether it comes from a tap or from code. The box's actual
    ''' state is never read, and checkboxcounter alone decides whether this change fills or clears.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        'Autofill the most recent workout for this exercise if the 1st time, otherwise, erase textboxes'
        If checkboxcounter = 0 Then ' first time
            ' Fills the boxes from the newest saved rows. The counter is bumped only after
            ' autofill returns.
            Call autofill()
            checkboxcounter = checkboxcounter + 1
        Else
            ' Second change (normally the uncheck): empties all boxes and their integer mirrors,
            ' matching the clearing done after a save.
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

            ' Back to 0, so the next check-state change autofills again.
            checkboxcounter = 0

        End If

    End Sub
    'this sub runs when the Last Session checkbox is checked '
    'It finds the last entries for this exercise and displays the data'
    ' This is a visual auto fill '

    Public Sub autofill()
        ' counter is one more than the number of rows accepted so far. It picks which on-screen
        ' row a database row fills, and if it is still 1 after the loop, no rows were found.
        ' lastdate holds the date of the first row read, which every later row must match.
        Dim counter As Integer = 1
        Dim lastdate As Date

        'First, clear the data in the boxes '
        thisexercise = "Dumbbell Presses"
        ' Only the text is cleared here, and the textbox…Value mirrors keep their previous
        ' numbers. A save reads the text again, so the mirrors do not affect what is stored.
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""
        ' Zeroing these matters because any of them left unfilled by the query is shown as a blank
        ' box below.
        SET1 = 0 : WEIGHT1 = 0 : REPS1 = 0
        SET2 = 0 : WEIGHT2 = 0 : REPS2 = 0
        SET3 = 0 : WEIGHT3 = 0 : REPS3 = 0

        'Then get the most recent entry for this excercise and fill the boxes
        Dim myConnection As New SqlServerCe.SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")

        Dim commandText As String
        Dim myReader As SqlServerCe.SqlCeDataReader = Nothing
        ' The Finally block closes the reader and the connection whether the query succeeds or
        ' not. An exception from Open or the query is not handled here and passes to the caller.
        Try
        myConnection.Open()

        ' Rows come newest date first, newest row first within a date. The first three rows are
        ' the last save and fill rows 3 to 1 on screen, and any further rows are ignored. If the
        ' newest date has fewer than three rows, the rest stay blank. Rows saved from untouched
        ' rows, all zeros, are read too and show blank.
        commandText = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        ' Filters on the exercise text through a positional ? marker, filled from thisexercise
        ' below.
        commandText = commandText & "(exercise = ?"
        commandText = commandText & ")  ORDER BY date DESC,exercise_id DESC"

        Dim myCommand As New System.Data.SqlServerCe.SqlCeCommand(commandText, myConnection)
        ' Declared with the same NChar size of 35 as the exercise parameter in the save, so the
        ' filter value is built the same way as the stored value.
        myCommand.Parameters.Add(New SqlServerCe.SqlCeParameter("exercise", SqlDbType.NChar, 35))
        myCommand.Parameters.Item("exercise").Value = thisexercise

        myReader = myCommand.ExecuteReader

        'code to populate the three row fields given retrieved data
        While myReader.Read
            ' The first row fixes the date of the newest save. Because rows are ordered by date
            ' descending, every row with that date comes before any older row.
            If counter = 1 Then lastdate = CDate(myReader.Item("date"))
            ' Stops at the first older date, so a save with fewer than three rows on its day is
            ' never padded with rows from an earlier day.
            If CDate(myReader.Item("date")) <> lastdate Then Exit While

            ' Rows arrive newest first, and the save inserted the bottom row last, so the first
            ' row read fills the bottom row of boxes and the third fills the top. For a save of
            ' (1,20,10), (2,25,8), (3,30,6), the rows come back as (3,30,6), (2,25,8), (1,20,10),
            ' giving SET3=3, SET2=2 and SET1=1.
            If counter = 3 Then
                SET1 = CInt(myReader.Item("set_number"))
                WEIGHT1 = CInt(myReader.Item("weight"))
                REPS1 = CInt(myReader.Item("reps"))

            ElseIf counter = 2 Then
                SET2 = CInt(myReader.Item("set_number"))
                WEIGHT2 = CInt(myReader.Item("weight"))
                REPS2 = CInt(myReader.Item("reps"))
            ElseIf counter = 1 Then
                SET3 = CInt(myReader.Item("set_number"))
                WEIGHT3 = CInt(myReader.Item("weight"))
                REPS3 = CInt(myReader.Item("reps"))
            End If
            ' counter keeps rising past 3 on later rows of the same date. Those rows match none of
            ' the branches, so the loop only keeps reading until the date changes or the rows run
            ' out.
            counter = counter + 1
        End While
        Finally
            ' myReader stays Nothing if the query never ran, so this check prevents a call on
            ' Nothing.
            If myReader IsNot Nothing Then
                myReader.Close()
            End If
            myConnection.Close()
        End Try

        ' The message appears only when no row was read. The boxes are still filled below.
        If counter = 1 Then
            MsgBox("Sorry, There are no entries to display for this exercise.", 0, "Workout Wizard")
        End If

        'populate first row of fields
        TextBox1.Text = CInt(SET1)
        ' Assigning the integer puts its digits in the box, and the comparison with 0 converts the
        ' text back to a number. Any 0, whether never filled or actually saved as 0, is shown
        ' blank. For example, WEIGHT1 = 0 leaves TextBox2 empty.
        If TextBox1.Text = 0 Then
            TextBox1.Text = ""
        End If

        TextBox2.Text = CInt(WEIGHT1)
        If TextBox2.Text = 0 Then
            TextBox2.Text = ""
        End If

        TextBox3.Text = CInt(REPS1)
        If TextBox3.Text = 0 Then
            TextBox3.Text = ""
        End If

        'populate 2nd row of fields
        TextBox4b.Text = CInt(SET2)
        ' Middle row, filled from the second row read. It stays blank when the newest date has
        ' only one row.
        If TextBox4b.Text = 0 Then
            TextBox4b.Text = ""
        End If

        TextBox5.Text = CInt(WEIGHT2)
        If TextBox5.Text = 0 Then
            TextBox5.Text = ""
        End If

        TextBox6.Text = CInt(REPS2)
        If TextBox6.Text = 0 Then
            TextBox6.Text = ""
        End If

        'populate 3rd row of fields
        TextBox7b.Text = CInt(SET3)
        ' Bottom row, filled from the first row read. When any row was found this row is filled
        ' first, though a saved 0 still shows blank.
        If TextBox7b.Text = 0 Then
            TextBox7b.Text = ""
        End If

        TextBox8.Text = CInt(WEIGHT3)
        If TextBox8.Text = 0 Then
            TextBox8.Text = ""
        End If

        TextBox9.Text = CInt(REPS3)
        If TextBox9.Text = 0 Then
            TextBox9.Text = ""
        End If

    End Sub   'End Autofill
End Class 'ends the class for the exercise program
