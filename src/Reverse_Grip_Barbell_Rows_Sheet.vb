' Lets a user enter up to three sets of set number, weight and reps for one fixed exercise into
' nine text boxes, using on-screen digit, clear, next-box and save images, and stores them as
' three rows in a local SQL Server Compact database file. Digit clicks append to whichever box has
' focus and copy its value into a matching integer field. Save turns blanks into zeros and writes
' one row per set under today's date, then either clears the form for more sets or hides it.
' Checking the box reloads the newest save for this exercise into the nine boxes, and the next
' change of that box clears them. Three counters shared across handlers carry state between
' clicks: one for the clear double-press, one that blocks a second save while one runs, and one
' that alternates the checkbox between loading and clearing.
Imports System.Data.SqlServerCe

''' <summary>
''' Boxes 1 to 3 feed the first saved row, 4b to 6 the second and 7b to 9 the third, each in the
''' order set number, weight, reps. Loading fills them back in the same grouping.
''' </summary>
Public Class Reverse_Grip_Barbell_Rows_Sheet

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region " Globals"

    ''' <summary>
    ''' Integer copies of the nine boxes, updated on each digit press and clear. Save rebuilds all
    ''' nine from the box text before it uses them, so a stale copy never reaches the database.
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
    ''' Is 1 only right after a clear press has emptied a focused box. Any digit press or focus
    ''' change sets it back to 0, so only a second clear press that follows directly clears all
    ''' nine.
    ''' </summary>
    Private clrcounter As Integer = 0
    ''' <summary>
    ''' Set to 1 while a save is in progress, and a save click while it is 1 does nothing. It
    ''' returns to 0 after a failed insert, or once the answer to the confirmation question has been
    ''' handled.
    ''' </summary>
    Private savecounter As Integer = 0

    ''' <summary>
    ''' Written into each of the three rows by Save. Because workout_date comes from Date.Today, it
    ''' has no time part, which lets autofill match all rows from one day by plain equality.
    ''' </summary>
    Private user_name As String
    Private workout_date As Date
    Private thisexercise As String
    ''' <summary>
    ''' Per-set values copied from the boxes just before the inserts: the 1 values come from boxes 1
    ''' to 3, the 2 values from 4b to 6 and the 3 values from 7b to 9.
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
    ''' Alternates between 0 and 1 on each checkbox state change. This counter, not the checkbox's
    ''' actual CheckState, decides whether a change loads data or clears the boxes.
    ''' </summary>
    Private checkboxcounter As Integer = 0

    ''' <summary>
    ''' Filled only by autofill and written into the boxes at its end; the save path never reads
    ''' them.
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

#End Region

    ''' <summary>
    ''' Entry point that runs this form as the application's main window; Application.Run returns
    ''' when this form is closed.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New Reverse_Grip_Barbell_Rows_Sheet)
    End Sub

#Region " Menu"

    ''' <summary>
    ''' Always ends with a newly built wizard on screen. Any instance already held in formTracker is
    ''' closed first and then replaced, so only the new one stays referenced there.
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

#End Region

#Region " Operations"

    '********************************************
    '   Form Load Procedure
    '********************************************
    Private Sub Reverse_Grip_Barbell_Rows_Sheet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Gives the first box focus at start, because the digit, clear and next-box handlers act
        ' only on the box that reports Focused. With no box focused, digit presses change nothing.
        TextBox1.Focus()

    End Sub

    '*********************************************
    '   Digit Button Pressing Procedures
    '*********************************************
    Private Sub PictureBox1_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Appends the digit 1 to the focused box and updates that box's integer copy. Resetting
        ' clrcounter here means a later clear press empties only the focused box again, not all
        ' nine.
        clrcounter = 0

        ' Each of the nine blocks below does the same thing; only the block for the box that
        ' currently has focus runs, so one press changes one box.
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "1"
            ' The text is converted to a number and compared with 10000. If adding the digit
            ' pushes the value past that, the box restarts with just the new digit. Example:
            ' "1000" becomes "10001", which is over 10000, so the box shows "1". The highest value
            ' a box can hold this way is 10000, and only the 0 key can reach it.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If
            ' The cap above keeps the value at or below 10000, so the conversion fits in an
            ' Integer.
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "1"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "1"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "1"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "1"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "1"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "1"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "1"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "1"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "1"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "1"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "1"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "1"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "1"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "1"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "1"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "1"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub
    ''' <summary>
    ''' Same append, cap and copy steps as the 1 key, with 2. Example: "999" becomes "9992", which
    ''' is still under the cap, so the box keeps 9992 and its integer copy takes that value.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0

        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "2"
            ' Example at the cap: "5000" plus "2" is 50002, above 10000, so the box restarts at
            ' "2".
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "2"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "2"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "2"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "2"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "2"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "2"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "2"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "2"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "2"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "2"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "2"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "2"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "2"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "2"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "2"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "2"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "2"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub
    ''' <summary>
    ''' Same steps with 3. An empty box becomes "3", because appending to an empty string gives just
    ''' the digit.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "3"
            ' Example at the cap: "3334" plus "3" is 33343, above 10000, so the box restarts at
            ' "3" and its integer copy holds 3.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "3"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "3"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "3"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "3"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "3"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "3"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "3"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "3"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "3"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "3"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "3"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "3"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "3"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "3"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "3"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "3"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "3"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub
    ''' <summary>
    ''' Same steps with 4. Example: "25" becomes "254" and the integer copy 254, while "2500" would
    ''' become 25004, which is over the cap and leaves just "4".
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0

        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "4"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "4"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "4"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "4"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "4"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "4"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "4"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "4"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "4"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "4"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "4"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "4"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "4"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "4"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "4"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "4"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "4"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "4"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub
    ''' <summary>
    ''' Same steps with 5. The digit always goes to the end of the text and nothing can be inserted
    ''' in the middle, so correcting a digit means clearing the box and keying the value again.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0

        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "5"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "5"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "5"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "5"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "5"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "5"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "5"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "5"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "5"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "5"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "5"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "5"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "5"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "5"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "5"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "5"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "5"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "5"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub
    ''' <summary>
    ''' Same steps with 6. Boxes other than the focused one keep their text and their integer
    ''' copies.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0

        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "6"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "6"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "6"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "6"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "6"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "6"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "6"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "6"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "6"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "6"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "6"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "6"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "6"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "6"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "6"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "6"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "6"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "6"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub
    ''' <summary>
    ''' Same steps with 7. Example: "999" plus "7" is 9997, which is under the cap, so it stays.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0

        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "7"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "7"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "7"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "7"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "7"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "7"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "7"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "7"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "7"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "7"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "7"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "7"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "7"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "7"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "7"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "7"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "7"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "7"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub
    ''' <summary>
    ''' Same steps with 8. The 10000 test compares numbers, not text: "9" plus "8" gives "98", which
    ''' is numerically 98 and stays, even though the text "98" would sort after "10000".
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0

        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "8"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "8"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "8"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "8"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "8"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "8"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "8"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "8"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "8"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "8"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "8"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "8"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "8"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "8"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "8"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "8"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "8"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "8"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub
    ''' <summary>
    ''' Same steps with 9. Example: "1111" plus "9" is 11119, over the cap, so the box shows "9" and
    ''' its integer copy holds 9.
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0

        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "9"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "9"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "9"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "9"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "9"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "9"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "9"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "9"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "9"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "9"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "9"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "9"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "9"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "9"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "9"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "9"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "9"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "9"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub
    ''' <summary>
    ''' Same steps with 0. This is the only key that can bring a box to exactly 10000: "1000"
    ''' becomes "10000", which is not greater than the cap, so it stays. A 0 keyed into an empty box
    ''' leaves "0", and later digits keep that leading zero on screen; "0" followed by 7 shows "07"
    ''' while the integer copy holds 7.
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0

        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text & "0"
            ' Past the cap the box resets to "0". Example: "10000" followed by 0 gives 100000.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "0"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "0"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "0"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "0"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "0"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "0"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "0"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "0"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "0"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "0"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "0"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "0"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "0"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "0"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "0"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "0"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "0"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    '********************************************
    '   Clear Entry Procedure
    '********************************************
    Private Sub PictureBox12_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox12.Click

        'If this procedure is called more than once in succession, this part clears the current textbox contents and sets focus back to TextBox#1
        'Variable "clrcounter" is toggled on and off (0 or 1) from other procedure executions. It's not possible that the "<>" button is being clicked on successively 
        'because a DOUBLE CLICK by the screen operator would take two seconds. So this part of the procedure is performed 
        'with an apparent double-click.
        If clrcounter = 1 Then
            ' Second clear press in a row: every box and integer copy is emptied before the
            ' single-box part below runs.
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
            ' The focus call also raises the first box's GotFocus handler, which sets clrcounter
            ' to 0 as well.
            TextBox1.Focus()
        End If

        'clrcounter toggled to prepare for checking for successive clicking of the "<>" button 
        If TextBox1.Focused Then
            ' This block also runs right after a clear-all. If TextBox1 now reports focus, it is
            ' emptied again and clrcounter goes back to 1, so a further press clears all nine once
            ' more. Example: focus is in TextBox5 holding "80"; one press empties it and sets
            ' clrcounter to 1; a second press clears all boxes, focuses TextBox1 and leaves
            ' clrcounter at 1 until a digit is pressed.
            TextBox1.Text = ""
            textbox1Value = 0
            clrcounter = 1
        End If

        ' If no box has focus, none of these blocks run and a single press changes nothing.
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

    '*********************************************
    '   Textbox Focused
    '*********************************************
    Private Sub TextBox1_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        clrcounter = 0  'clrcnt toggled so that button click procedure continues, not jumping to TextBox1
    End Sub
    Private Sub TextBox2_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus
        ' Example: a clear in TextBox2 sets clrcounter to 1; tapping TextBox3 then runs a reset
        ' like this one, so the next clear empties only TextBox3 instead of all nine.
        clrcounter = 0  'clrcnt toggled so that button click procedure continues, not jumping to TextBox1
    End Sub
    Private Sub TextBox3_focued(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.GotFocus
        clrcounter = 0  'clrcnt toggled so that button click procedure continues, not jumping to TextBox1
    End Sub
    Private Sub TextBox4b_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4b.GotFocus
        clrcounter = 0  'clrcnt toggled so that button click procedure continues, not jumping to TextBox1
    End Sub
    Private Sub TextBox5_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.GotFocus
        clrcounter = 0  'clrcnt toggled so that button click procedure continues, not jumping to TextBox1
    End Sub
    Private Sub TextBox6_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox6.GotFocus
        clrcounter = 0  'clrcnt toggled so that button click procedure continues, not jumping to TextBox1
    End Sub
    Private Sub TextBox7b_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox7b.GotFocus
        clrcounter = 0  'clrcnt toggled so that button click procedure continues, not jumping to TextBox1
    End Sub
    Private Sub TextBox8_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox8.GotFocus
        clrcounter = 0  'clrcnt toggled so that button click procedure continues, not jumping to TextBox1
    End Sub
    Private Sub TextBox9_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox9.GotFocus
        clrcounter = 0  'clrcnt toggled so that button click procedure continues, not jumping to TextBox1
    End Sub

    '*********************************************
    '   Arrow Key Procedure (shift focus)
    '*********************************************
    Private Sub PictureBox11_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox11.Click

        ' skip lets only the first matching block act. Focus moves at once, so without it a click
        ' made in TextBox1 would then match TextBox2, then TextBox3, and so on all the way round
        ' to TextBox1 again. With no box focused, nothing moves.
        Dim skip As Integer = 0

        If TextBox1.Focused And skip = 0 Then
            TextBox2.Focus()
            skip = 1
        End If
        If TextBox2.Focused And skip = 0 Then
            TextBox3.Focus()
            skip = 1
        End If
        If TextBox3.Focused And skip = 0 Then
            TextBox4b.Focus()
            skip = 1
        End If
        If TextBox4b.Focused And skip = 0 Then
            TextBox5.Focus()
            skip = 1
        End If
        If TextBox5.Focused And skip = 0 Then
            TextBox6.Focus()
            skip = 1
        End If
        If TextBox6.Focused And skip = 0 Then
            TextBox7b.Focus()
            skip = 1
        End If
        If TextBox7b.Focused And skip = 0 Then
            TextBox8.Focus()
            skip = 1
        End If
        If TextBox8.Focused And skip = 0 Then
            TextBox9.Focus()
            skip = 1
        End If
        ' The last box wraps round to the first, so repeated clicks cycle through 1, 2, 3, 4b, 5,
        ' 6, 7b, 8, 9.
        If TextBox9.Focused And skip = 0 Then
            TextBox1.Focus()
            skip = 1
        End If

    End Sub

    '*********************************************
    '   Save Entry Procedure
    '*********************************************
    Private Sub PictureBox13_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox13.Click

        Dim ans As MsgBoxResult

        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++Conditional
        If savecounter = 0 Then

            ' Set before any other work, so a save click that arrives before this save has
            ' finished returns at once.
            savecounter = 1

            'assure a zero value is registered if the textbox is blank
            If TextBox1.Text = "" Then
                ' Assigning 0 to Text stores the string "0", so the CInt calls below never meet an
                ' empty string, which CInt cannot convert.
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

            'set all integer values to contents of corresponding textbox
            textbox1Value = CInt(TextBox1.Text)
            ' All nine integer copies are rebuilt from the text here, so values that autofill
            ' placed in the boxes, where it writes only the text, are saved as well.
            textbox2Value = CInt(TextBox2.Text)
            textbox3Value = CInt(TextBox3.Text)
            textbox4bValue = CInt(TextBox4b.Text)
            textbox5Value = CInt(TextBox5.Text)
            textbox6Value = CInt(TextBox6.Text)
            textbox7bValue = CInt(TextBox7b.Text)
            textbox8Value = CInt(TextBox8.Text)
            textbox9Value = CInt(TextBox9.Text)

            'Designate specific textbox values for set1
            exSet1 = textbox1Value
            ' Box 1 holds the set number, box 2 the weight and box 3 the reps of the first row.
            exWeight1 = textbox2Value
            exReps1 = textbox3Value

            'Designate specific textbox values for set2
            exSet2 = textbox4bValue
            exWeight2 = textbox5Value
            exReps2 = textbox6Value

            'Designate specific textbox values for set3
            exSet3 = textbox7bValue
            exWeight3 = textbox8Value
            exReps3 = textbox9Value

            ' collect identifier and exercise data: 
            'user name, date, exercise name are hidden
            exSet1 = textbox1Value
            exWeight1 = textbox2Value
            exReps1 = textbox3Value
            exSet2 = textbox4bValue
            exWeight2 = textbox5Value
            exReps2 = textbox6Value
            exSet3 = textbox7bValue
            exWeight3 = textbox8Value
            exReps3 = textbox9Value
            ' Date.Today has a midnight time part, so every save made on the same day carries an
            ' identical date value; autofill relies on this to group the rows of one day.
            workout_date = Date.Today

            Dim today As DateTime = workout_date
            ' The user name is a fixed literal, so every row carries the same name.
            user_name = "xxx"
            ' This text must equal the one autofill filters on; it also fits within the
            ' 35-character exercise parameter used below.
            thisexercise = "Reverse-Grip Barbell Rows"

            ' Create new instance of SqlConnection object.
            Dim myConnection As SqlCeConnection = Nothing

            ' The three inserts each run on their own, with no transaction around them, so a
            ' failure in a later insert does not undo rows already written.
            Try

                ' autofill opens the same database file through its own connection.
                myConnection = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
                '2. make three commands
                Dim myCommand As SqlCeCommand = myConnection.CreateCommand
                ' Three commands on one connection, one per set; each command gets its own
                ' parameter collection.
                Dim myCommand2 As SqlCeCommand = myConnection.CreateCommand
                Dim myCommand3 As SqlCeCommand = myConnection.CreateCommand

                ' Assign a database query to SqlCommand's CommandText property. 
                myCommand.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"

                ' set up parameters (name, type, size)
                myCommand.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                ' The placeholders are positional question marks, so the parameters bind in the
                ' order they are added (user_name, date, exercise, set_number, weight, reps),
                ' which matches the column list. The names are only used for the value lookups
                ' below.
                myCommand.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                myCommand.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                myCommand.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                myCommand.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                myCommand.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                ' assign values to parameters

                myCommand.Parameters("user_name").Value = user_name
                myCommand.Parameters("date").Value = workout_date
                myCommand.Parameters("exercise").Value = thisexercise
                myCommand.Parameters("set_number").Value = exSet1
                myCommand.Parameters("weight").Value = exWeight1
                myCommand.Parameters("reps").Value = exReps1
                ' The connection opens only after the first command is fully built. It stays open
                ' for the second and third inserts and is closed in Finally.
                myConnection.Open()

                ' Execute the query.
                myCommand.ExecuteNonQuery()

                ' Assign a database query to SqlCommand's CommandText property. 
                myCommand2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"

                ' set up parameters (name, type, size)
                myCommand2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                ' Second row, taken from boxes 4b to 6 and built the same way as the first.
                myCommand2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                myCommand2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                myCommand2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                myCommand2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                myCommand2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                ' assign values to parameters

                myCommand2.Parameters("user_name").Value = user_name
                myCommand2.Parameters("date").Value = workout_date
                myCommand2.Parameters("exercise").Value = thisexercise
                myCommand2.Parameters("set_number").Value = exSet2
                myCommand2.Parameters("weight").Value = exWeight2
                myCommand2.Parameters("reps").Value = exReps2

                ' Execute the query.
                myCommand2.ExecuteNonQuery()

                ' Assign a database query to SqlCommand's CommandText property. 
                myCommand3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"

                ' set up parameters (name, type, size)
                myCommand3.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                ' Third row, taken from boxes 7b to 9.
                myCommand3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                myCommand3.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                myCommand3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                myCommand3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                myCommand3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                ' assign values to parameters

                myCommand3.Parameters("user_name").Value = user_name
                myCommand3.Parameters("date").Value = workout_date
                myCommand3.Parameters("exercise").Value = thisexercise
                myCommand3.Parameters("set_number").Value = exSet3
                myCommand3.Parameters("weight").Value = exWeight3
                myCommand3.Parameters("reps").Value = exReps3

                ' Execute the query.
                myCommand3.ExecuteNonQuery()

                ' Catch any error thrown by the SQL Server Mobile .NET Compact Framework provider.
            Catch ex As SqlCeException
                ' The failure message includes the provider's own text. Clearing savecounter lets
                ' the user press save again.
                MsgBox("Your " & thisexercise & " sets could not be saved. " & ex.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                savecounter = 0
                ' Exit Sub still runs the Finally block below before leaving, so the connection is
                ' closed on this path too.
                Exit Sub

                ' Make sure we close our database connection.
            Finally
                ' Close database connection.
                If myConnection.State = ConnectionState.Open Then

                    ' The state check covers the case where Open itself failed and left the
                    ' connection closed.
                    myConnection.Close()

                End If
            End Try

            ' Reached only after all three inserts succeed. Yes keeps the form for another three
            ' sets, and No hides it.
            ans = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")

            '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++ Confirmation
            If ans = MsgBoxResult.Yes Then 'YES, more sets will be entered
                'Clear all fields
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
                ' Once these boxes are cleared, the unchecking that follows raises
                ' CheckStateChanged if the box was checked. With checkboxcounter at 1, that
                ' handler takes its clearing branch, empties the boxes again, focuses TextBox1 and
                ' resets the counter to 0, so the next check loads data again. If the box was
                ' already unchecked, no event fires and the counter is already 0.
                textbox9Value = 0
                'unchceck Lst Session box
                CheckBox1.CheckState = CheckState.Unchecked
                'Return focus to first textbox
                TextBox1.Focus()
            End If
            ' No: the same clearing, and then the form is hidden, not closed, so the instance
            ' stays alive and can be shown again.
            If ans = MsgBoxResult.No Then 'NO, hide this screen

                'Clear all fields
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

                'unchceck Lst Session box
                CheckBox1.CheckState = CheckState.Unchecked

                'Close this screen
                Me.Hide()

            End If

            ''End of possible confirmation 

            savecounter = 0

        End If    'end of If savecounter = 0 clause

        '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++end of conditional 


    End Sub

    '*************************************************
    '   Automatically Fill Screen with Last Session
    '*************************************************
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged

        ' The first state change loads, the next one clears, and so on. Because this counts
        ' changes instead of reading CheckState, the unchecking in the save handler keeps the
        ' counter in step with the box.
        If checkboxcounter = 0 Then
            ' autofill reads the database and writes the text boxes. The counter is increased only
            ' after it returns, so if it throws, the next change tries to load again.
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
            ' Clearing also puts focus back on the first box, so the digit buttons have a target.
            TextBox1.Focus()
            checkboxcounter = 0
        End If

    End Sub

    ''' <summary>
    ''' Fills the nine boxes from the three lines of the last save for this exercise.
    ''' Zero values show as blanks.
    ''' </summary>
    Public Sub autofill()

        'SqlCe Connection variables
        Dim myConn As SqlCeConnection
        Dim myCmd As SqlCeCommand
        Dim myReader As SqlCeDataReader
        ' Counts the rows read: 1 maps to the third set, 2 to the second and 3 to the first,
        ' because rows arrive newest first. It is still 1 after the loop only when no row was
        ' read.
        Dim indexSet As Integer = 1
        ' Takes the date of the first row read and limits the read to that one day.
        Dim lastDate As Date

        ' Set here as well, so the filter has the right text even when autofill runs before any
        ' save.
        thisexercise = "Reverse-Grip Barbell Rows"
        ' Zeroing first means that a day with fewer than three rows leaves the missing sets blank,
        ' instead of showing values from an earlier load.
        SET1 = 0 : WEIGHT1 = 0 : REPS1 = 0
        SET2 = 0 : WEIGHT2 = 0 : REPS2 = 0
        SET3 = 0 : WEIGHT3 = 0 : REPS3 = 0

        'clear text boxes
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""


        ' ***** Process database *****
        '1. make connection
        myConn = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        ' Unlike the save path, this open and the reads below are not inside a Try, so a database
        ' error here goes to the checkbox handler that called autofill.
        myConn.Open()
        '2. set up query
        Dim myquery As String = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "

        ' The single question mark is bound to the exercise parameter added below.
        myquery &= "(exercise = ?"
        ' The exercise text must match what Save writes exactly, or no rows come back. Rows come
        ' newest first, so the first three are the last save, its third line first.
        myquery &= ")  ORDER BY date DESC,exercise_id DESC"

        '3. create query and reader
        myCmd = New SqlCeCommand(myquery, myConn)
        ' Same type and size as the save path uses for this column.
        myCmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        myCmd.Parameters("exercise").Value = thisexercise
        ' The reader keeps the connection busy until it is closed after the loop.
        myReader = myCmd.ExecuteReader

        '8. loop through and read database table corresponding to query
        Do While myReader.Read

            ' Rows after the third are still read but ignored. indexSet keeps counting without
            ' affecting anything. Reading stops at the first row of an older date.
            If indexSet = 1 Then lastDate = myReader.Item("date")
            ' Because save uses Date.Today, all rows from one day compare equal here, and the
            ' first row from an earlier day ends the loop.
            If myReader.Item("date") <> lastDate Then Exit Do
            ' Example: if exercise_id grows with each insert and one save writes ids 40, 41 and 42
            ' for boxes 1 to 3, 4b to 6 and 7b to 9, the rows come back as 42, 41, 40. indexSet 1
            ' then fills SET3, 2 fills SET2 and 3 fills SET1, so each row returns to the boxes it
            ' came from.
            If indexSet = 3 Then
                SET1 = myReader.Item("set_number")
                WEIGHT1 = myReader.Item("weight")
                REPS1 = myReader.Item("reps")
            ElseIf indexSet = 2 Then
                SET2 = myReader.Item("set_number")
                WEIGHT2 = myReader.Item("weight")
                REPS2 = myReader.Item("reps")
            ElseIf indexSet = 1 Then
                SET3 = myReader.Item("set_number")
                WEIGHT3 = myReader.Item("weight")
                REPS3 = myReader.Item("reps")
            End If
            'counter to go to next set for exercise
            indexSet = indexSet + 1

        Loop

        '10. close reader and clean up
        myReader.Close()
        ' Both the reader and the connection are closed before any message box or text box is
        ' touched.
        myConn.Close()

        ' indexSet is still 1 when no row was read.
        If indexSet = 1 Then
            ' The assignments below still run after this message, and since every value is still
            ' 0, all nine boxes end up blank.
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
        End If

        '-------> set values and overwrite with blanks if values are zero
        TextBox1.Text = SET1
        ' Assigning an Integer to Text stores its digits, and this comparison converts the text
        ' back to a number, so 0 becomes blank while any other value stays. The integer copies are
        ' not updated here; Save rebuilds them from the text.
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

        ' Second row: set number, weight and reps go to boxes 4b, 5 and 6.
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

        ' Third row: set number, weight and reps go to boxes 7b, 8 and 9.
        TextBox7b.Text = SET3
        If TextBox7b.Text = 0 Then
            TextBox7b.Text = ""
        End If

        TextBox8.Text = WEIGHT3
        If TextBox8.Text = 0 Then
            TextBox8.Text = ""
        End If

        ' The last box shown is the third set's reps; after this, focus stays wherever it was
        ' before the load.
        TextBox9.Text = REPS3
        If TextBox9.Text = 0 Then
            TextBox9.Text = ""
        End If


    End Sub


#End Region


End Class
