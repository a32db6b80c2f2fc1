' A Windows Forms sheet records three lines of set number, weight and reps for one exercise in
' nine text boxes, which the user fills through on-screen picture-box buttons. Digit buttons
' append to whichever box has focus. A next button walks focus through the boxes in a fixed cycle,
' and a clear button empties one box or, pressed twice in a row, all nine. The save button writes
' the three lines as three rows of a SQL Server Compact table with today's date, and the check box
' refills the grid from the latest date's rows in that same table. Integer fields mirror each box,
' and clrcounter, savecounter and checkboxcounter carry state from one click to the next.
Imports System.Data.SqlServerCe

Public Class Dumbbell_Pullovers_Sheet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each textbox...Value field mirrors the number shown in the box of the same name. The digit
    ''' and clear handlers keep it in step, and the save handler reloads all nine from the box text
    ''' before using them, so a stale mirror never reaches the database.
    ''' </summary>
    Private textbox1Value As Integer
    Private textbox2Value As Integer
    Private textbox3Value As Integer
    Private textbox4bValue As Integer
    Private textbox5Value As Integer
    Private textbox6Value As Integer
    Private textbox7bValue As Integer
    Private textbox8Value As Integer
    Private textbox9Value As Integer
    ''' <summary>
    ''' clrcounter is 1 only right after a clear press has emptied the focused box. Any digit press
    ''' or any box gaining focus sets it back to 0, so a second clear press wipes the whole grid
    ''' only when it directly follows the first.
    ''' </summary>
    Private clrcounter As Integer = 0
    ''' <summary>
    ''' savecounter is 1 while a save is running, and a save click that arrives while it is 1 does
    ''' nothing. It returns to 0 when a save fails and at the end of a completed save.
    ''' </summary>
    Private savecounter As Integer = 0
    ''' <summary>
    ''' user_name, workout_date and thisexercise supply the first three columns of every row the
    ''' save handler inserts.
    ''' </summary>
    Private user_name As String
    Private workout_date As Date
    Private thisexercise As String
    ''' <summary>
    ''' The ex fields hold the three lines about to be inserted: line one comes from boxes 1 to 3,
    ''' line two from 4b, 5 and 6, and line three from 7b, 8 and 9, each as set, weight, reps.
    ''' </summary>
    Private exSet1 As Integer
    Private exWeight1 As Integer
    Private exReps1 As Integer
    Private exSet2 As Integer
    Private exWeight2 As Integer
    Private exReps2 As Integer
    Private exSet3 As Integer
    Private exWeight3 As Integer
    Private exReps3 As Integer
    ''' <summary>
    ''' checkboxcounter tracks check box changes modulo two. At 0 the next change recalls the last
    ''' save into the grid; at 1 the next change clears the grid.
    ''' </summary>
    Private checkboxcounter As Integer = 0
    ''' <summary>
    ''' The upper-case fields receive what autofill reads back, in the same line order as the ex
    ''' fields. A line with no matching row keeps 0 and is shown blank.
    ''' </summary>
    Private SET1 As Integer
    Private WEIGHT1 As Integer
    Private REPS1 As Integer
    Private SET2 As Integer
    Private WEIGHT2 As Integer
    Private REPS2 As Integer
    Private SET3 As Integer
    Private WEIGHT3 As Integer
    Private REPS3 As Integer

    ''' <summary>
    ''' InitializeComponent creates the boxes, picture buttons and check box that every handler
    ''' below reads, so no handler can run usefully before this constructor finishes.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Entry point: runs the message loop with this sheet as the main form, so closing this form
    ''' ends that loop.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New Dumbbell_Pullovers_Sheet())
    End Sub

    ''' <summary>
    ''' Keeps at most one wizard in the shared formTracker slot. An existing wizard is closed before
    ''' a new one replaces it, and the new one is shown in either case. This sheet itself is not
    ''' hidden or closed here.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles MenuItem1.Click

        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else
            ' Closing first means the old wizard's window does not stay on screen once the shared
            ' reference points at the new instance.
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If
        formTracker.frmWorkoutWizard.Show()

    End Sub

    ''' <summary>
    ''' Focus starts on the first box because the digit buttons only write into a focused box; with
    ''' no box focused, a digit press changes nothing.
    ''' </summary>
    Private Sub Dumbbell_Pullovers_Sheet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Digit button 1. Each of the nine checks below tests its own box, and at most one box can
    ''' hold focus, so one box at most changes. It also resets clrcounter, so the next clear press
    ''' empties only one box again.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        'Here we handle the record when this image is clicked.
        clrcounter = 0
        ' Text is joined as a string and only then read as a number: "999" plus "1" gives "9991",
        ' which is under the cap and is kept.
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "1"
            ' A result above 10000 starts over with the pressed digit alone, so a box holds 0 to
            ' 10000: "1000" plus "1" gives 10001, which becomes "1". Because the cap is checked
            ' first, the CInt below never sees more than 10000.
            If (CDbl(TextBox1.Text) > 10000) Then
                TextBox1.Text = "1"
            End If
            ' The mirror field is updated after the cap step, so it always equals the box's final
            ' text.
            textbox1Value = CInt(TextBox1.Text)
        End If
        ' Box 2 is the weight of line one; it follows the same append-then-cap step as box 1.
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "1"
            If (CDbl(TextBox2.Text) > 10000) Then
                TextBox2.Text = "1"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "1"
            If (CDbl(TextBox3.Text) > 10000) Then
                TextBox3.Text = "1"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        ' Box 4b opens line two with its set number; the cap and mirror update are identical.
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "1"
            If (CDbl(TextBox4b.Text) > 10000) Then
                TextBox4b.Text = "1"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "1"
            If (CDbl(TextBox5.Text) > 10000) Then
                TextBox5.Text = "1"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "1"
            If (CDbl(TextBox6.Text) > 10000) Then
                TextBox6.Text = "1"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        ' Box 7b opens line three with its set number.
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "1"
            If (CDbl(TextBox7b.Text) > 10000) Then
                TextBox7b.Text = "1"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "1"
            If (CDbl(TextBox8.Text) > 10000) Then
                TextBox8.Text = "1"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        ' Box 9 is the reps of line three, the last box in the next-button cycle.
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "1"
            If (CDbl(TextBox9.Text) > 10000) Then
                TextBox9.Text = "1"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Digit button 2 follows the same pattern: "5000" plus "2" gives 50002, which is over the cap,
    ''' so the box restarts at "2" and its mirror becomes 2.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0
        ' As with every digit button, only the focused box takes the digit; the other eight checks
        ' fail and leave their boxes alone.
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "2"
            If (CDbl(TextBox1.Text) > 10000) Then
                TextBox1.Text = "2"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "2"
            If (CDbl(TextBox2.Text) > 10000) Then
                TextBox2.Text = "2"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "2"
            If (CDbl(TextBox3.Text) > 10000) Then
                TextBox3.Text = "2"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "2"
            If (CDbl(TextBox4b.Text) > 10000) Then
                TextBox4b.Text = "2"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "2"
            If (CDbl(TextBox5.Text) > 10000) Then
                TextBox5.Text = "2"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "2"
            If (CDbl(TextBox6.Text) > 10000) Then
                TextBox6.Text = "2"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "2"
            If (CDbl(TextBox7b.Text) > 10000) Then
                TextBox7b.Text = "2"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "2"
            If (CDbl(TextBox8.Text) > 10000) Then
                TextBox8.Text = "2"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "2"
            If (CDbl(TextBox9.Text) > 10000) Then
                TextBox9.Text = "2"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Digit button 3: "333" becomes "3333". A four-digit result never passes the cap, and a
    ''' five-digit one stays only if its value is at most 10000, such as "10000" or one with leading
    ''' zeros like "00003".
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "3"
            If (CDbl(TextBox1.Text) > 10000) Then
                TextBox1.Text = "3"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "3"
            If (CDbl(TextBox2.Text) > 10000) Then
                TextBox2.Text = "3"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "3"
            If (CDbl(TextBox3.Text) > 10000) Then
                TextBox3.Text = "3"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "3"
            If (CDbl(TextBox4b.Text) > 10000) Then
                TextBox4b.Text = "3"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "3"
            If (CDbl(TextBox5.Text) > 10000) Then
                TextBox5.Text = "3"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "3"
            If (CDbl(TextBox6.Text) > 10000) Then
                TextBox6.Text = "3"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "3"
            If (CDbl(TextBox7b.Text) > 10000) Then
                TextBox7b.Text = "3"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "3"
            If (CDbl(TextBox8.Text) > 10000) Then
                TextBox8.Text = "3"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "3"
            If (CDbl(TextBox9.Text) > 10000) Then
                TextBox9.Text = "3"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit button 4. Because every check reads Focused at click time, the digit lands in the box
    ''' the user last focused, and in no box when focus is elsewhere.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "4"
            If (CDbl(TextBox1.Text) > 10000) Then
                TextBox1.Text = "4"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "4"
            If (CDbl(TextBox2.Text) > 10000) Then
                TextBox2.Text = "4"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "4"
            If (CDbl(TextBox3.Text) > 10000) Then
                TextBox3.Text = "4"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        ' "12" plus "4" gives "124" in box 4b, and textbox4bValue becomes 124.
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "4"
            If (CDbl(TextBox4b.Text) > 10000) Then
                TextBox4b.Text = "4"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "4"
            If (CDbl(TextBox5.Text) > 10000) Then
                TextBox5.Text = "4"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "4"
            If (CDbl(TextBox6.Text) > 10000) Then
                TextBox6.Text = "4"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "4"
            If (CDbl(TextBox7b.Text) > 10000) Then
                TextBox7b.Text = "4"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "4"
            If (CDbl(TextBox8.Text) > 10000) Then
                TextBox8.Text = "4"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "4"
            If (CDbl(TextBox9.Text) > 10000) Then
                TextBox9.Text = "4"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit button 5: a box that held "1000" becomes "10005", which is over 10000, so it restarts
    ''' as "5" and its mirror field holds 5.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "5"
            If (CDbl(TextBox1.Text) > 10000) Then
                TextBox1.Text = "5"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "5"
            If (CDbl(TextBox2.Text) > 10000) Then
                TextBox2.Text = "5"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "5"
            If (CDbl(TextBox3.Text) > 10000) Then
                TextBox3.Text = "5"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "5"
            If (CDbl(TextBox4b.Text) > 10000) Then
                TextBox4b.Text = "5"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "5"
            If (CDbl(TextBox5.Text) > 10000) Then
                TextBox5.Text = "5"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "5"
            If (CDbl(TextBox6.Text) > 10000) Then
                TextBox6.Text = "5"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "5"
            If (CDbl(TextBox7b.Text) > 10000) Then
                TextBox7b.Text = "5"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "5"
            If (CDbl(TextBox8.Text) > 10000) Then
                TextBox8.Text = "5"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "5"
            If (CDbl(TextBox9.Text) > 10000) Then
                TextBox9.Text = "5"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Digit button 6, same append-then-cap rule: "60" becomes "606", and "9999" becomes "99996",
    ''' which is over the cap and resets to "6".
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "6"
            If (CDbl(TextBox1.Text) > 10000) Then
                TextBox1.Text = "6"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "6"
            If (CDbl(TextBox2.Text) > 10000) Then
                TextBox2.Text = "6"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "6"
            If (CDbl(TextBox3.Text) > 10000) Then
                TextBox3.Text = "6"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "6"
            If (CDbl(TextBox4b.Text) > 10000) Then
                TextBox4b.Text = "6"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "6"
            If (CDbl(TextBox5.Text) > 10000) Then
                TextBox5.Text = "6"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "6"
            If (CDbl(TextBox6.Text) > 10000) Then
                TextBox6.Text = "6"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "6"
            If (CDbl(TextBox7b.Text) > 10000) Then
                TextBox7b.Text = "6"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "6"
            If (CDbl(TextBox8.Text) > 10000) Then
                TextBox8.Text = "6"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "6"
            If (CDbl(TextBox9.Text) > 10000) Then
                TextBox9.Text = "6"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Digit button 7: an empty box becomes "7" with mirror 7, because appending to empty text
    ''' yields just the digit.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "7"
            If (CDbl(TextBox1.Text) > 10000) Then
                TextBox1.Text = "7"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "7"
            If (CDbl(TextBox2.Text) > 10000) Then
                TextBox2.Text = "7"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "7"
            If (CDbl(TextBox3.Text) > 10000) Then
                TextBox3.Text = "7"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "7"
            If (CDbl(TextBox4b.Text) > 10000) Then
                TextBox4b.Text = "7"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "7"
            If (CDbl(TextBox5.Text) > 10000) Then
                TextBox5.Text = "7"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "7"
            If (CDbl(TextBox6.Text) > 10000) Then
                TextBox6.Text = "7"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "7"
            If (CDbl(TextBox7b.Text) > 10000) Then
                TextBox7b.Text = "7"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "7"
            If (CDbl(TextBox8.Text) > 10000) Then
                TextBox8.Text = "7"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "7"
            If (CDbl(TextBox9.Text) > 10000) Then
                TextBox9.Text = "7"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Digit button 8: "1250" becomes "12508", which is above 10000, so the box restarts at "8".
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "8"
            If (CDbl(TextBox1.Text) > 10000) Then
                TextBox1.Text = "8"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "8"
            If (CDbl(TextBox2.Text) > 10000) Then
                TextBox2.Text = "8"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "8"
            If (CDbl(TextBox3.Text) > 10000) Then
                TextBox3.Text = "8"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "8"
            If (CDbl(TextBox4b.Text) > 10000) Then
                TextBox4b.Text = "8"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "8"
            If (CDbl(TextBox5.Text) > 10000) Then
                TextBox5.Text = "8"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "8"
            If (CDbl(TextBox6.Text) > 10000) Then
                TextBox6.Text = "8"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "8"
            If (CDbl(TextBox7b.Text) > 10000) Then
                TextBox7b.Text = "8"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "8"
            If (CDbl(TextBox8.Text) > 10000) Then
                TextBox8.Text = "8"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "8"
            If (CDbl(TextBox9.Text) > 10000) Then
                TextBox9.Text = "8"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Digit button 9: "99" becomes "999", and a fifth digit always exceeds the cap unless leading
    ''' zeros keep the value small.
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "9"
            If (CDbl(TextBox1.Text) > 10000) Then
                TextBox1.Text = "9"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "9"
            If (CDbl(TextBox2.Text) > 10000) Then
                TextBox2.Text = "9"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "9"
            If (CDbl(TextBox3.Text) > 10000) Then
                TextBox3.Text = "9"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "9"
            If (CDbl(TextBox4b.Text) > 10000) Then
                TextBox4b.Text = "9"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "9"
            If (CDbl(TextBox5.Text) > 10000) Then
                TextBox5.Text = "9"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "9"
            If (CDbl(TextBox6.Text) > 10000) Then
                TextBox6.Text = "9"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "9"
            If (CDbl(TextBox7b.Text) > 10000) Then
                TextBox7b.Text = "9"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "9"
            If (CDbl(TextBox8.Text) > 10000) Then
                TextBox8.Text = "9"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "9"
            If (CDbl(TextBox9.Text) > 10000) Then
                TextBox9.Text = "9"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Digit button 0 is the only one that can land exactly on the cap: "1000" plus "0" gives
    ''' 10000, which is not above the limit and is kept. Leading zeros are allowed: "0" then "5"
    ''' gives "05", read as 5.
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "0"
            ' A reset here leaves "0", whose mirror is 0; that matches what an empty box becomes
            ' when the sheet is saved.
            If (CDbl(TextBox1.Text) > 10000) Then
                TextBox1.Text = "0"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "0"
            If (CDbl(TextBox2.Text) > 10000) Then
                TextBox2.Text = "0"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "0"
            If (CDbl(TextBox3.Text) > 10000) Then
                TextBox3.Text = "0"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "0"
            If (CDbl(TextBox4b.Text) > 10000) Then
                TextBox4b.Text = "0"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "0"
            If (CDbl(TextBox5.Text) > 10000) Then
                TextBox5.Text = "0"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "0"
            If (CDbl(TextBox6.Text) > 10000) Then
                TextBox6.Text = "0"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "0"
            If (CDbl(TextBox7b.Text) > 10000) Then
                TextBox7b.Text = "0"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "0"
            If (CDbl(TextBox8.Text) > 10000) Then
                TextBox8.Text = "0"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "0"
            If (CDbl(TextBox9.Text) > 10000) Then
                TextBox9.Text = "0"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Clear button in two steps. The first press empties only the focused box and sets clrcounter
    ''' to 1. A second press straight after empties all nine boxes and moves focus to TextBox1. A
    ''' digit press or a focus change between the two presses resets clrcounter and breaks the pair.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        ' The full clear runs only when the previous action was a single-box clear.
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
            ' After the full clear, the per-box checks below still run, so the newly focused box
            ' is emptied again and clrcounter can end at 1.
            TextBox1.Focus()
        End If
        ' Boxes are set to empty text, not "0"; the save handler turns empty boxes into 0 later.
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
    ''' Entering any box cancels a pending full clear. Clearing box A and then box B therefore takes
    ''' one press in each, never wiping the grid.
    ''' </summary>
    Private Sub TextBox1_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        clrcounter = 0
    End Sub

    ''' <summary>
    ''' The same reset for box 2, and likewise for each box below, so every box in the grid cancels
    ''' the pending full clear on entry.
    ''' </summary>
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
    ''' Next button: moves focus one box along in the order 1, 2, 3, 4b, 5, 6, 7b, 8, 9, and from 9
    ''' back to 1.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' done stops a chain of moves. Without it, after TextBox1 hands focus to TextBox2, the
        ' next check would see TextBox2 focused and move again, and so on to the end.
        Dim done As Integer = 0
        If TextBox1.Focused = True And done = 0 Then
            TextBox2.Focus()
            done = 1
        End If
        If TextBox2.Focused = True And done = 0 Then
            TextBox3.Focus()
            done = 1
        End If
        If TextBox3.Focused = True And done = 0 Then
            TextBox4b.Focus()
            done = 1
        End If
        If TextBox4b.Focused = True And done = 0 Then
            TextBox5.Focus()
            done = 1
        End If
        If TextBox5.Focused = True And done = 0 Then
            TextBox6.Focus()
            done = 1
        End If
        If TextBox6.Focused = True And done = 0 Then
            TextBox7b.Focus()
            done = 1
        End If
        If TextBox7b.Focused = True And done = 0 Then
            TextBox8.Focus()
            done = 1
        End If
        If TextBox8.Focused = True And done = 0 Then
            TextBox9.Focus()
            done = 1
        End If
        ' Wrapping to TextBox1 closes the cycle. With no box focused, no branch runs and focus
        ' stays where it was.
        If TextBox9.Focused = True And done = 0 Then
            TextBox1.Focus()
            done = 1
        End If

    End Sub

    ''' <summary>
    ''' Save button: fills empty boxes with zero, writes three rows, then asks whether more sets
    ''' follow. The grid is cleared on either answer, and the form is hidden on No.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        ' Save Records 
        If savecounter = 0 Then
            ' Set before any work, so a save click during the database writes or the message boxes
            ' is ignored.
            savecounter = 1
            'check for any empty boxes and set them to zero
            If TextBox1.Text = "" Then
                ' Assigning the number 0 to Text stores "0", so the Integer conversions below
                ' never meet an empty string.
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
            ' Implicit String-to-Integer conversion of each box's text. The digit pad keeps these
            ' between 0 and 10000.
            textbox1Value = TextBox1.Text
            textbox2Value = TextBox2.Text
            textbox3Value = TextBox3.Text
            textbox4bValue = TextBox4b.Text
            textbox5Value = TextBox5.Text
            textbox6Value = TextBox6.Text
            textbox7bValue = TextBox7b.Text
            textbox8Value = TextBox8.Text
            textbox9Value = TextBox9.Text
            ' Position decides the column: the first box of a line is the set number, the second
            ' the weight and the third the reps.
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
            ' Today carries no time of day, so every save on one day gets the same date value.
            ' autofill tells apart two sessions saved on the same day by row order.
            workout_date = Today
            ' Every saved row gets this fixed user name, and autofill does not filter on that
            ' column.
            user_name = "xxx"
            ' This text must match what autofill filters on, or recalled rows for this sheet will
            ' not be found.
            thisexercise = "Dumbbell Pullovers"
            '----- Save to database
            Dim ws_connection As SqlCeConnection = Nothing
            Dim ws_command As SqlCeCommand
            Dim ws_command2 As SqlCeCommand
            Dim ws_command3 As SqlCeCommand

            Try
                ' One connection serves all three commands. It is opened once, just before the
                ' first insert, and stays open until Finally.
                ws_connection = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
                ws_command = ws_connection.CreateCommand
                ws_command2 = ws_connection.CreateCommand
                ws_command3 = ws_connection.CreateCommand

                'Insert into the historical database only----used for charting data
                ws_command.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight," & _
                "reps) Values (?,?,?,?,?,?)"
                ' The ? markers are positional, so the six Add calls must follow the column order
                ' in the INSERT list.
                ws_command.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                ws_command.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                ws_command.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                ws_command.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                ws_command.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                ws_command.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                ws_command.Parameters("user_name").Value = user_name
                ws_command.Parameters("date").Value = workout_date
                ws_command.Parameters("exercise").Value = thisexercise
                ws_command.Parameters("set_number").Value = exSet1
                ws_command.Parameters("weight").Value = exWeight1
                ws_command.Parameters("reps").Value = exReps1
                ' The connection is opened after setup and before the first ExecuteNonQuery. The
                ' second and third commands rely on it still being open.
                ws_connection.Open()
                ' Row for line one. The three rows are written by separate statements in line
                ' order one, two, three, which autofill reverses when it reads them back.
                ws_command.ExecuteNonQuery()

                'Insert into the historical database only----used for charting data
                ws_command2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight," & _
               "reps) Values (?,?,?,?,?,?)"
                ' The second command repeats the same six parameters, carrying the line two
                ' values.
                ws_command2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                ws_command2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                ws_command2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                ws_command2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                ws_command2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                ws_command2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                ws_command2.Parameters("user_name").Value = user_name
                ws_command2.Parameters("date").Value = workout_date
                ws_command2.Parameters("exercise").Value = thisexercise
                ws_command2.Parameters("set_number").Value = exSet2
                ws_command2.Parameters("weight").Value = exWeight2
                ws_command2.Parameters("reps").Value = exReps2
                ' Row for line two.
                ws_command2.ExecuteNonQuery()

                'Insert into the historical database only----used for charting data
                ws_command3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight," & _
               "reps) Values (?,?,?,?,?,?)"
                ' The third command carries line three.
                ws_command3.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                ws_command3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                ws_command3.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                ws_command3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                ws_command3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                ws_command3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                ws_command3.Parameters("user_name").Value = user_name
                ws_command3.Parameters("date").Value = workout_date
                ws_command3.Parameters("exercise").Value = thisexercise
                ws_command3.Parameters("set_number").Value = exSet3
                ws_command3.Parameters("weight").Value = exWeight3
                ws_command3.Parameters("reps").Value = exReps3
                ' Row for line three, the last row written for this save.
                ws_command3.ExecuteNonQuery()

            Catch ex As SqlCeException
                ' On a database error, nothing after the Try runs. savecounter is released so the
                ' user can try again, and the grid keeps its values, with blanks now shown as "0".
                MsgBox("Your " + thisexercise + " sets could not be saved. " + ex.Message, _
                MsgBoxStyle.OkOnly, "Workout Wizard")
                savecounter = 0
                Return
            Finally
                ' The connection is closed only if open, because the error may come before Open.
                If ws_connection.State = ConnectionState.Open Then
                    ws_connection.Close()
                End If
            End Try
            ' Reached only after all three inserts have succeeded.
            Dim result As MsgBoxResult = MsgBox("Your " + thisexercise + " sets have been saved." + _
            " Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")
            ' Yes clears the grid for the next three lines of the same exercise and puts focus on
            ' TextBox1, so the digit pad has a target.
            If result = MsgBoxResult.Yes Then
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
                ' Unchecking raises CheckStateChanged if the box was checked. With checkboxcounter
                ' at 1, that handler clears the grid again and resets the counter to 0, so the
                ' next check recalls again.
                CheckBox1.CheckState = CheckState.Unchecked
                TextBox1.Focus()
            End If

            ' No does the same clearing, then hides the form instead of closing it, so the
            ' instance and its fields survive until the next Show.
            If result = MsgBoxResult.No Then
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

            ' Runs after either answer, so a later save click is accepted.
            savecounter = 0
        End If

    End Sub

    ''' <summary>
    ''' Alternates on a counter instead of reading the box's state: one change runs autofill, the
    ''' next clears the grid, then it repeats. The save handler's uncheck keeps this counter in step
    ''' with the box.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        If checkboxcounter = 0 Then
            autofill()
            ' A recall that finds no rows still advances the counter, so the following change
            ' clears the grid.
            checkboxcounter = checkboxcounter + 1
        Else
            ' Clears both the text and the mirror fields, resets the counter, and refocuses
            ' TextBox1 for typing.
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
    ''' Fills the grid with the three lines of the last save for this exercise. Boxes
    ''' are cleared before the read, so the grid never mixes typed and recalled values.
    ''' </summary>
    Sub autofill()
        ' Auto-Populated if there are previous entries
        Dim command As SqlCeCommand
        ' The connection is created outside the Try, so Finally can close it even if Open fails.
        Dim connection As SqlCeConnection
        Dim rc As SqlCeDataReader = Nothing
        ' counter numbers the rows read from the latest date, starting at 1.
        Dim counter As Integer = 1
        ' lastdate is taken from the first row and marks which date's rows are kept.
        Dim lastdate As Date
        ' This is the same text the save handler writes into the exercise column, so the filter
        ' matches those rows.
        thisexercise = "Dumbbell Pullovers"

        'Clear all textbox values
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""
        ' Zeroing these makes any line with no matching row come out blank in the grid below.
        SET1 = 0 : WEIGHT1 = 0 : REPS1 = 0
        SET2 = 0 : WEIGHT2 = 0 : REPS2 = 0
        SET3 = 0 : WEIGHT3 = 0 : REPS3 = 0

        connection = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        Try
        connection.Open()
        ' ORDER BY date DESC, exercise_id DESC puts the most recent date's last save first, its
        ' third line first. If the latest date has fewer than three rows, the rest stay blank.
        ' Rows saved from empty boxes, all zeros, are read too and show blank.
        Dim sql As String = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        ' The exercise name is passed as a parameter rather than built into the SQL text.
        sql = sql & "(exercise = ?"

        sql = sql & ")  ORDER BY date DESC,exercise_id DESC"

        command = New SqlCeCommand(sql, connection)
        command.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        command.Parameters("exercise").Value = thisexercise
        ' The reader holds the connection open until Finally closes both.
        rc = command.ExecuteReader()
        ' Only the first three rows of the latest date are kept.
        While rc.Read()
            ' The first row fixes lastdate, and reading stops at the first row from any other
            ' date.
            If counter = 1 Then lastdate = CDate(rc.Item("date"))
            If CDate(rc.Item("date")) <> lastdate Then Exit While
            ' Rows fill the lines from the bottom up: row 1 goes to line three, row 2 to line two
            ' and row 3 to line one, which restores the order the save wrote them in. Later rows
            ' on the same date still advance counter but fill nothing.
            If (counter = 3) Then
                SET1 = CInt(rc.Item("set_number"))
                WEIGHT1 = CInt(rc.Item("weight"))
                REPS1 = CInt(rc.Item("reps"))
            ElseIf (counter = 2) Then
                SET2 = CInt(rc.Item("set_number"))
                WEIGHT2 = CInt(rc.Item("weight"))
                REPS2 = CInt(rc.Item("reps"))
            ElseIf (counter = 1) Then
                SET3 = CInt(rc.Item("set_number"))
                WEIGHT3 = CInt(rc.Item("weight"))
                REPS3 = CInt(rc.Item("reps"))
            End If
            counter = counter + 1
        End While
        Finally
            ' rc is still Nothing if the query failed before a reader was made, hence the check.
            If Not rc Is Nothing Then
                rc.Close()
            End If
            connection.Close()
        End Try

        ' counter is still 1 only when no row was read.
        If (counter = 1) Then
            ' The message is only informational. The grid is still filled below, with every value
            ' 0, so every box ends up blank.
            MsgBox("Sorry, There are no entries to display for this exercise.", _
        MsgBoxStyle.OkOnly, "Workout Wizard")
        End If

        ' An Integer assigned to Text gives its digits, so 12 becomes "12". A 0, from a missing
        ' row or an empty box saved as zero, is turned back into a blank.
        TextBox1.Text = SET1
        If CDbl(TextBox1.Text) = 0 Then
            TextBox1.Text = ""
        End If

        ' Weight of line one; a stored weight of 0 is also shown as blank.
        TextBox2.Text = WEIGHT1
        If CDbl(TextBox2.Text) = 0 Then
            TextBox2.Text = ""
        End If

        TextBox3.Text = REPS1
        If CDbl(TextBox3.Text) = 0 Then
            TextBox3.Text = ""
        End If

        ' Line two starts here, filled from the second row read back.
        TextBox4b.Text = SET2
        If CDbl(TextBox4b.Text) = 0 Then
            TextBox4b.Text = ""
        End If

        TextBox5.Text = WEIGHT2
        If CDbl(TextBox5.Text) = 0 Then
            TextBox5.Text = ""
        End If

        TextBox6.Text = REPS2
        If CDbl(TextBox6.Text) = 0 Then
            TextBox6.Text = ""
        End If

        ' Line three starts here, filled from the first row read, which the save wrote last.
        TextBox7b.Text = SET3
        If CDbl(TextBox7b.Text) = 0 Then
            TextBox7b.Text = ""
        End If

        TextBox8.Text = WEIGHT3
        If CDbl(TextBox8.Text) = 0 Then
            TextBox8.Text = ""
        End If

        ' Reps of line three, the last box; after this the grid matches the latest save, except
        ' that zeros show as blanks.
        TextBox9.Text = REPS3
        If CDbl(TextBox9.Text) = 0 Then
            TextBox9.Text = ""
        End If

    End Sub

End Class
