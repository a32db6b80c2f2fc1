''' <summary>
''' Runs a data-entry sheet for one exercise. Nine text boxes, in three lines of set number, weight
''' and reps, are filled from an on-screen digit pad of picture boxes. The sheet is then saved as
''' three rows of the workout_ppc table in a local SQL Server Compact database. The digit, clear and
''' next-field handlers all act on whichever text box has focus and keep the textboxNValue integers
''' in step with its text, while clrcounter links consecutive clear presses. The save handler reads
''' the boxes, writes all three rows in one transaction, then clears the sheet and hides the form
''' when no more sets are wanted. The check box calls autofill, which reads the newest date's rows
''' for this exercise back into the same boxes, and the next change of the check box clears them
''' again.
''' </summary>
Public Class Dumbbell_Shrugs_Sheet

    ''' <summary>
    ''' In VB, field initializers such as clrcounter = 0 run right after MyBase.New and before
    ''' InitializeComponent creates the controls.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Entry point when this sheet is the startup object: Application.Run shows the form and keeps
    ''' the message loop running until the form closes.
    ''' </summary>
    Public Shared Sub Main()
        System.Windows.Forms.Application.Run(New Dumbbell_Shrugs_Sheet)
    End Sub

    ''' <summary>
    ''' Integer mirrors of the nine boxes. Digit and clear presses update the one for the focused
    ''' box, and the save handler recomputes all nine from the box text before using them.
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
    ''' Is 1 only right after a clear press has blanked the focused box, and a second clear press
    ''' while it is still 1 blanks all nine boxes. Any digit press or focus change sets it back to
    ''' 0.
    ''' </summary>
    Private clrcounter As Integer = 0
    ''' <summary>
    ''' Is set to 1 while a save runs and back to 0 when the save ends or fails, so a click that
    ''' reaches the save handler before then does nothing.
    ''' </summary>
    Private savecounter As Integer = 0

    Private user_name As String
    Private workout_date As DateTime
    Private thisexercise As String

    ''' <summary>
    ''' Values bound to the three inserted rows, one group per sheet line, copied from the box
    ''' mirrors during save.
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
    ''' Values read back by autofill. The group ending in 1 fills the first sheet line and comes
    ''' from the oldest of the three rows used, and the group ending in 3 comes from the newest.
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
    ''' Opens a fresh wizard form and first closes any form already held in the shared formTracker
    ''' slot, so the slot then holds only the newly created form.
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
    ''' The digit pad writes only into a focused box, so the first box is given focus when the form
    ''' loads.
    ''' </summary>
    Private Sub Dumbbell_Shrugs_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        TextBox1.Focus()

    End Sub

    ''' <summary>
    ''' Appends the digit 1 to the focused box. Comparing the text with 10000 converts it to a
    ''' number, and once the new value passes 10000 the box restarts with just the digit. For
    ''' example, 1000 followed by 1 gives 10001, which is over the limit, so the box shows 1. A
    ''' PictureBox cannot take focus, so clicking it leaves focus on the text box, and only that
    ''' box's block runs.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

        ' A digit press cancels a pending clear, so the next clear press blanks only the focused
        ' box again.
        clrcounter = 0

        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "1"
            If TextBox1.Text > 10000 Then TextBox1.Text = "1"
            ' The mirror is set from the text after the limit check, so it never exceeds 10000.
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "1"
            If TextBox2.Text > 10000 Then TextBox2.Text = "1"
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "1"
            If TextBox3.Text > 10000 Then TextBox3.Text = "1"
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "1"
            If TextBox4b.Text > 10000 Then TextBox4b.Text = "1"
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "1"
            If TextBox5.Text > 10000 Then TextBox5.Text = "1"
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "1"
            If TextBox6.Text > 10000 Then TextBox6.Text = "1"
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "1"
            If TextBox7b.Text > 10000 Then TextBox7b.Text = "1"
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "1"
            If TextBox8.Text > 10000 Then TextBox8.Text = "1"
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "1"
            If TextBox9.Text > 10000 Then TextBox9.Text = "1"
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Same steps as the 1 key with the digit 2. For example, 5000 followed by 2 gives 50002, which
    ''' is past 10000, so the box restarts at 2.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click

        clrcounter = 0

        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "2"
            If TextBox1.Text > 10000 Then TextBox1.Text = "2"
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "2"
            If TextBox2.Text > 10000 Then TextBox2.Text = "2"
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "2"
            If TextBox3.Text > 10000 Then TextBox3.Text = "2"
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "2"
            If TextBox4b.Text > 10000 Then TextBox4b.Text = "2"
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "2"
            If TextBox5.Text > 10000 Then TextBox5.Text = "2"
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "2"
            If TextBox6.Text > 10000 Then TextBox6.Text = "2"
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "2"
            If TextBox7b.Text > 10000 Then TextBox7b.Text = "2"
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "2"
            If TextBox8.Text > 10000 Then TextBox8.Text = "2"
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "2"
            If TextBox9.Text > 10000 Then TextBox9.Text = "2"
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Same steps with the digit 3: append, restart at 3 once the value passes 10000, then update
    ''' the mirror.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click

        clrcounter = 0

        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "3"
            If TextBox1.Text > 10000 Then TextBox1.Text = "3"
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "3"
            If TextBox2.Text > 10000 Then TextBox2.Text = "3"
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "3"
            If TextBox3.Text > 10000 Then TextBox3.Text = "3"
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "3"
            If TextBox4b.Text > 10000 Then TextBox4b.Text = "3"
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "3"
            If TextBox5.Text > 10000 Then TextBox5.Text = "3"
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "3"
            If TextBox6.Text > 10000 Then TextBox6.Text = "3"
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "3"
            If TextBox7b.Text > 10000 Then TextBox7b.Text = "3"
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "3"
            If TextBox8.Text > 10000 Then TextBox8.Text = "3"
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "3"
            If TextBox9.Text > 10000 Then TextBox9.Text = "3"
            textbox9Value = CInt(TextBox9.Text)
        End If


    End Sub

    ''' <summary>
    ''' Same steps with the digit 4. For example, 9999 followed by 4 gives 99994, which is over the
    ''' limit, so the box shows 4.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click

        clrcounter = 0

        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "4"
            If TextBox1.Text > 10000 Then TextBox1.Text = "4"
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "4"
            If TextBox2.Text > 10000 Then TextBox2.Text = "4"
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "4"
            If TextBox3.Text > 10000 Then TextBox3.Text = "4"
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "4"
            If TextBox4b.Text > 10000 Then TextBox4b.Text = "4"
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "4"
            If TextBox5.Text > 10000 Then TextBox5.Text = "4"
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "4"
            If TextBox6.Text > 10000 Then TextBox6.Text = "4"
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "4"
            If TextBox7b.Text > 10000 Then TextBox7b.Text = "4"
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "4"
            If TextBox8.Text > 10000 Then TextBox8.Text = "4"
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "4"
            If TextBox9.Text > 10000 Then TextBox9.Text = "4"
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Same steps with the digit 5. For example, 100 followed by 5 gives 1005, which is under 10000
    ''' and is kept.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click

        clrcounter = 0

        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "5"
            If TextBox1.Text > 10000 Then TextBox1.Text = "5"
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "5"
            If TextBox2.Text > 10000 Then TextBox2.Text = "5"
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "5"
            If TextBox3.Text > 10000 Then TextBox3.Text = "5"
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "5"
            If TextBox4b.Text > 10000 Then TextBox4b.Text = "5"
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "5"
            If TextBox5.Text > 10000 Then TextBox5.Text = "5"
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "5"
            If TextBox6.Text > 10000 Then TextBox6.Text = "5"
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "5"
            If TextBox7b.Text > 10000 Then TextBox7b.Text = "5"
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "5"
            If TextBox8.Text > 10000 Then TextBox8.Text = "5"
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "5"
            If TextBox9.Text > 10000 Then TextBox9.Text = "5"
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Same steps with the digit 6: append, restart at 6 past 10000, then update the mirror.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click

        clrcounter = 0

        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "6"
            If TextBox1.Text > 10000 Then TextBox1.Text = "6"
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "6"
            If TextBox2.Text > 10000 Then TextBox2.Text = "6"
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "6"
            If TextBox3.Text > 10000 Then TextBox3.Text = "6"
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "6"
            If TextBox4b.Text > 10000 Then TextBox4b.Text = "6"
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "6"
            If TextBox5.Text > 10000 Then TextBox5.Text = "6"
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "6"
            If TextBox6.Text > 10000 Then TextBox6.Text = "6"
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "6"
            If TextBox7b.Text > 10000 Then TextBox7b.Text = "6"
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "6"
            If TextBox8.Text > 10000 Then TextBox8.Text = "6"
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "6"
            If TextBox9.Text > 10000 Then TextBox9.Text = "6"
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub


    ''' <summary>
    ''' Same steps with the digit 7: append, restart at 7 past 10000, then update the mirror.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click

        clrcounter = 0

        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "7"
            If TextBox1.Text > 10000 Then TextBox1.Text = "7"
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "7"
            If TextBox2.Text > 10000 Then TextBox2.Text = "7"
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "7"
            If TextBox3.Text > 10000 Then TextBox3.Text = "7"
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "7"
            If TextBox4b.Text > 10000 Then TextBox4b.Text = "7"
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "7"
            If TextBox5.Text > 10000 Then TextBox5.Text = "7"
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "7"
            If TextBox6.Text > 10000 Then TextBox6.Text = "7"
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "7"
            If TextBox7b.Text > 10000 Then TextBox7b.Text = "7"
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "7"
            If TextBox8.Text > 10000 Then TextBox8.Text = "7"
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "7"
            If TextBox9.Text > 10000 Then TextBox9.Text = "7"
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Same steps with the digit 8: append, restart at 8 past 10000, then update the mirror.
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click

        clrcounter = 0

        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "8"
            If TextBox1.Text > 10000 Then TextBox1.Text = "8"
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "8"
            If TextBox2.Text > 10000 Then TextBox2.Text = "8"
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "8"
            If TextBox3.Text > 10000 Then TextBox3.Text = "8"
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "8"
            If TextBox4b.Text > 10000 Then TextBox4b.Text = "8"
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "8"
            If TextBox5.Text > 10000 Then TextBox5.Text = "8"
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "8"
            If TextBox6.Text > 10000 Then TextBox6.Text = "8"
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "8"
            If TextBox7b.Text > 10000 Then TextBox7b.Text = "8"
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "8"
            If TextBox8.Text > 10000 Then TextBox8.Text = "8"
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "8"
            If TextBox9.Text > 10000 Then TextBox9.Text = "8"
            textbox9Value = CInt(TextBox9.Text)
        End If


    End Sub

    ''' <summary>
    ''' Same steps with the digit 9. For example, 1000 followed by 9 gives 10009, which is over the
    ''' limit, so the box restarts at 9.
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click

        clrcounter = 0

        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "9"
            If TextBox1.Text > 10000 Then TextBox1.Text = "9"
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "9"
            If TextBox2.Text > 10000 Then TextBox2.Text = "9"
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "9"
            If TextBox3.Text > 10000 Then TextBox3.Text = "9"
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "9"
            If TextBox4b.Text > 10000 Then TextBox4b.Text = "9"
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "9"
            If TextBox5.Text > 10000 Then TextBox5.Text = "9"
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "9"
            If TextBox6.Text > 10000 Then TextBox6.Text = "9"
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "9"
            If TextBox7b.Text > 10000 Then TextBox7b.Text = "9"
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "9"
            If TextBox8.Text > 10000 Then TextBox8.Text = "9"
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "9"
            If TextBox9.Text > 10000 Then TextBox9.Text = "9"
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Same steps with the digit 0, where the restart value is 0. For example, 1000 followed by 0
    ''' gives exactly 10000, which is kept, while 1001 followed by 0 gives 10010, so the box shows
    ''' 0. A leading zero stays in the text, so 0 then 5 shows 05 while the mirror holds 5.
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click

        clrcounter = 0

        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "0"
            If TextBox1.Text > 10000 Then TextBox1.Text = "0"
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "0"
            If TextBox2.Text > 10000 Then TextBox2.Text = "0"
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "0"
            If TextBox3.Text > 10000 Then TextBox3.Text = "0"
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "0"
            If TextBox4b.Text > 10000 Then TextBox4b.Text = "0"
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "0"
            If TextBox5.Text > 10000 Then TextBox5.Text = "0"
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "0"
            If TextBox6.Text > 10000 Then TextBox6.Text = "0"
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "0"
            If TextBox7b.Text > 10000 Then TextBox7b.Text = "0"
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "0"
            If TextBox8.Text > 10000 Then TextBox8.Text = "0"
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "0"
            If TextBox9.Text > 10000 Then TextBox9.Text = "0"
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Two-step clear. The first press blanks only the focused box and arms clrcounter. A second
    ''' press with no digit press or focus change in between blanks all nine boxes and their mirrors
    ''' and moves focus to the first box.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click

        ' This block runs before the single-box blocks below, so on a second press all boxes are
        ' cleared first.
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
            ' If the first box ends up focused, its block below also runs and leaves clrcounter at
            ' 1. A further press then clears all nine boxes again.
            TextBox1.Focus()

        End If

        ' Each block blanks its box, zeroes its mirror and arms the second step, and only the
        ' focused box matches.
        If TextBox1.Focused Then
            TextBox1.Text = ""
            textbox1Value = 0
            clrcounter = 1
        End If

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

    ''' <summary>
    ''' Moving to another box cancels an armed clear, so the next clear press blanks only the newly
    ''' focused box.
    ''' </summary>
    Private Sub TextBox1_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        clrcounter = 0
    End Sub

    Private Sub TextBox2_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus
        clrcounter = 0
    End Sub

    ''' <summary>
    ''' Applies the same reset when the third box gets focus.
    ''' </summary>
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
    ''' Moves focus to the next box in reading order, from the first line through the third, and
    ''' wraps from the last box back to the first.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click

        ' chk stops a chain of moves. After TextBox2.Focus(), TextBox2 is Focused when its own
        ' test runs, so without chk a press starting on the first box would step through every box
        ' and land back on the first.
        Dim chk As Integer = 0

        'text box navigation control

        If TextBox1.Focused And chk = 0 Then
            TextBox2.Focus()
            chk = 1
        End If

        If TextBox2.Focused And chk = 0 Then
            TextBox3.Focus()
            chk = 1
        End If

        If TextBox3.Focused And chk = 0 Then
            TextBox4b.Focus()
            chk = 1
        End If

        If TextBox4b.Focused And chk = 0 Then
            TextBox5.Focus()
            chk = 1
        End If

        If TextBox5.Focused And chk = 0 Then
            TextBox6.Focus()
            chk = 1
        End If

        If TextBox6.Focused And chk = 0 Then
            TextBox7b.Focus()
            chk = 1
        End If

        If TextBox7b.Focused And chk = 0 Then
            TextBox8.Focus()
            chk = 1
        End If

        If TextBox8.Focused And chk = 0 Then
            TextBox9.Focus()
            chk = 1
        End If

        ' The last box wraps to the first. Because this test comes last, chk is what keeps a move
        ' made earlier in the same press from reaching it.
        If TextBox9.Focused And chk = 0 Then
            TextBox1.Focus()
            chk = 1
        End If

    End Sub

    ''' <summary>
    ''' Saves the sheet as three rows, one per line, committed together. It then asks whether more
    ''' sets follow and clears the boxes for either answer.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click

        'make sure the save operation is executed only once

        If savecounter = 0 Then

            ' Set before any other work, so a click that reaches this handler before the save
            ' finishes does nothing. Both the error exit and the normal end set it back to 0.
            savecounter = 1

            'convert unfilled text box fields to zeros

            If TextBox1.Text = "" Then TextBox1.Text = 0
            ' Assigning the number 0 to Text stores the string 0, so the CInt calls below never
            ' see an empty box.
            If TextBox2.Text = "" Then TextBox2.Text = 0
            If TextBox3.Text = "" Then TextBox3.Text = 0

            If TextBox4b.Text = "" Then TextBox4b.Text = 0
            If TextBox5.Text = "" Then TextBox5.Text = 0
            If TextBox6.Text = "" Then TextBox6.Text = 0

            If TextBox7b.Text = "" Then TextBox7b.Text = 0
            If TextBox8.Text = "" Then TextBox8.Text = 0
            If TextBox9.Text = "" Then TextBox9.Text = 0


            'convert values entered into integers

            textbox1Value = CInt(TextBox1.Text)
            ' CInt reads each box's text, where a blank box now holds 0. A leading zero from the
            ' digit pad, as in 05, reads as 5.
            textbox2Value = CInt(TextBox2.Text)
            textbox3Value = CInt(TextBox3.Text)

            textbox4bValue = CInt(TextBox4b.Text)
            textbox5Value = CInt(TextBox5.Text)
            textbox6Value = CInt(TextBox6.Text)

            textbox7bValue = CInt(TextBox7b.Text)
            textbox8Value = CInt(TextBox8.Text)
            textbox9Value = CInt(TextBox9.Text)

            'change text box values to database integers

            exSet1 = textbox1Value
            ' Boxes map to columns by position: boxes 1 to 3 are set, weight and reps of the first
            ' row, 4b to 6 the second row, and 7b to 9 the third.
            exWeight1 = textbox2Value
            exReps1 = textbox3Value

            exSet2 = textbox4bValue
            exWeight2 = textbox5Value
            exReps2 = textbox6Value

            exSet3 = textbox7bValue
            exWeight3 = textbox8Value
            exReps3 = textbox9Value

            'change values of text box Values to database Integers
            exSet1 = textbox1Value
            exWeight1 = textbox2Value
            exReps1 = textbox3Value

            exSet2 = textbox4bValue
            exWeight2 = textbox5Value
            exReps2 = textbox6Value

            exSet3 = textbox7bValue
            exWeight3 = textbox8Value
            exReps3 = textbox9Value

            'get date and user name for database record

            workout_date = Date.Today

            ' Holds the Yes or No answer, which is read only after the rows are stored.
            Dim customquestion As Microsoft.VisualBasic.MsgBoxResult

            user_name = "xxx"

            ' autofill searches on this exact name, so both places must spell it the same way. It
            ' must also fit the 35-character NChar parameter.
            thisexercise = "Dumbbell Shrugs"

            'insert 3 new records into the workout table
            Dim sdrInsertData As System.Data.SqlServerCe.SqlCeConnection = Nothing
            ' tx starts as Nothing so the Catch block can tell whether a transaction was begun
            ' before the failure.
            Dim tx As System.Data.SqlServerCe.SqlCeTransaction = Nothing

            Try
                ' Opens the same database file that autofill reads.
                sdrInsertData = New System.Data.SqlServerCe.SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
                Dim cmd1 As System.Data.SqlServerCe.SqlCeCommand = sdrInsertData.CreateCommand
                Dim cmd2 As System.Data.SqlServerCe.SqlCeCommand = sdrInsertData.CreateCommand
                Dim cmd3 As System.Data.SqlServerCe.SqlCeCommand = sdrInsertData.CreateCommand

                ' The ? markers are positional, so values bind in the order the parameters are
                ' added, and the Add calls must follow the column list. The names are used only
                ' for the Item lookups below.
                cmd1.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                cmd1.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("user_name", System.Data.SqlDbType.NChar, 30))
                cmd1.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", System.Data.SqlDbType.DateTime))
                cmd1.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", System.Data.SqlDbType.NChar, 35))
                cmd1.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("set_number", System.Data.SqlDbType.Int))
                cmd1.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("weight", System.Data.SqlDbType.Int))
                cmd1.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("reps", System.Data.SqlDbType.Int))

                cmd1.Parameters.Item("user_name").Value = user_name
                ' workout_date is Date.Today, with no time part. Every set saved on one day
                ' therefore carries the same date, and autofill tells two sessions of that day
                ' apart by row order.
                cmd1.Parameters.Item("date").Value = workout_date
                cmd1.Parameters.Item("exercise").Value = thisexercise

                'Set 1
                cmd1.Parameters.Item("set_number").Value = exSet1
                cmd1.Parameters.Item("weight").Value = exWeight1
                cmd1.Parameters.Item("reps").Value = exReps1
                ' The connection opens only after cmd1 is fully set up. One transaction is begun
                ' and given to all three commands before any of them executes, so the three rows
                ' are committed or rolled back together.
                sdrInsertData.Open()
                tx = sdrInsertData.BeginTransaction()
                cmd1.Transaction = tx
                cmd2.Transaction = tx
                cmd3.Transaction = tx
                ' First insert. It stays uncommitted until Commit runs after the third insert.
                cmd1.ExecuteNonQuery()

                ' cmd2 is set up only after the first insert has run, on the same connection and
                ' transaction, with the same column order.
                cmd2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                cmd2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("user_name", System.Data.SqlDbType.NChar, 30))
                cmd2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", System.Data.SqlDbType.DateTime))
                cmd2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", System.Data.SqlDbType.NChar, 35))
                cmd2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("set_number", System.Data.SqlDbType.Int))
                cmd2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("weight", System.Data.SqlDbType.Int))
                cmd2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("reps", System.Data.SqlDbType.Int))

                cmd2.Parameters.Item("user_name").Value = user_name
                cmd2.Parameters.Item("date").Value = workout_date
                cmd2.Parameters.Item("exercise").Value = thisexercise


                'Set2
                cmd2.Parameters.Item("set_number").Value = exSet2
                cmd2.Parameters.Item("weight").Value = exWeight2
                cmd2.Parameters.Item("reps").Value = exReps2
                cmd2.ExecuteNonQuery()

                ' The third command repeats the same parameter order and carries the third line's
                ' values.
                cmd3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                cmd3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("user_name", System.Data.SqlDbType.NChar, 30))
                cmd3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", System.Data.SqlDbType.DateTime))
                cmd3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", System.Data.SqlDbType.NChar, 35))
                cmd3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("set_number", System.Data.SqlDbType.Int))
                cmd3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("weight", System.Data.SqlDbType.Int))
                cmd3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("reps", System.Data.SqlDbType.Int))

                cmd3.Parameters.Item("user_name").Value = user_name
                cmd3.Parameters.Item("date").Value = workout_date
                cmd3.Parameters.Item("exercise").Value = thisexercise

                'Set3
                cmd3.Parameters.Item("set_number").Value = exSet3
                cmd3.Parameters.Item("weight").Value = exWeight3
                cmd3.Parameters.Item("reps").Value = exReps3
                cmd3.ExecuteNonQuery()
                ' Commit is reached only when all three inserts have succeeded.
                tx.Commit()

            Catch ex As System.Data.SqlServerCe.SqlCeException
                ' Rollback undoes any row already inserted in this save. The message names the
                ' exercise and includes the database error text.
                If Not tx Is Nothing Then tx.Rollback()
                MsgBox("Your " & thisexercise & " sets could not be saved. " & ex.Message, , "Workout Wizard")
                ' Reset so the user can try again. Exit Sub skips the question below, while the
                ' Finally block still runs and closes the connection.
                savecounter = 0
                Exit Sub
            Finally
                ' Runs on both the success path and the error path.
                If sdrInsertData.State = ConnectionState.Open Then
                    sdrInsertData.Close()
                End If
            End Try


            'Ask user if he/she is done entering data

            customquestion = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")

            ' Yes keeps the form for another batch. Those rows get today's date again, and on
            ' recall the later batch is the one shown.
            If customquestion = MsgBoxResult.Yes Then

                ' Clears every box and mirror so the next batch starts from an empty sheet with
                ' focus on the first box.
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

                ' False converts to Unchecked. If the box was checked, CheckStateChanged runs its
                ' clearing branch and sets checkboxcounter back to 0, so the next check autofills
                ' again. If the box was already clear, no event fires.
                CheckBox1.CheckState = False

                TextBox1.Focus()

            End If

            ' No clears the sheet the same way and hides the form instead of closing it, so the
            ' instance and its fields remain for a later Show.
            If customquestion = MsgBoxResult.No Then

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

                ' Unchecks the box as in the Yes branch, keeping checkboxcounter in step before
                ' the form is hidden.
                CheckBox1.CheckState = False

                Me.Hide()

            End If

            ' Reached after either answer, which allows the next save.
            savecounter = 0

        End If

    End Sub

    ''' <summary>
    ''' Counts check-state changes instead of reading CheckState: 0 means the next change autofills
    ''' and 1 means it clears. It stays in step with the box only while every change passes through
    ''' the handler below.
    ''' </summary>
    Dim checkboxcounter As Integer = 0

    ''' <summary>
    ''' Alternates between loading the last saved sets and clearing the sheet. Checking calls
    ''' autofill and sets the counter to 1. Unchecking then blanks all nine boxes and mirrors,
    ''' focuses the first box and sets the counter back to 0.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged


        If checkboxcounter = 0 Then
            ' autofill sets only the box text, so the mirrors keep their old values until a digit
            ' press or a save, which rereads the text.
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
    ''' Fills the sheet with up to three rows for this exercise, taken from the newest stored date.
    ''' </summary>
    Sub autofill()

        Dim strSQLcmnd As System.Data.SqlServerCe.SqlCeCommand
        Dim strSQLconnect As System.Data.SqlServerCe.SqlCeConnection
        Dim strSQLdatareader As System.Data.SqlServerCe.SqlCeDataReader
        Dim strSQL As String
        ' exdifcounter numbers the rows read, starting at 1, and picks which sheet line each row
        ' fills. lastdate holds the date of the first row.
        Dim exdifcounter As Integer = 1
        Dim lastdate As Date

        ' Must match the name the save handler writes, or no rows are found.
        thisexercise = "Dumbbell Shrugs"

        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""
        ' Zeroing these fields first means that any line with no matching row ends up as blank
        ' boxes.
        SET1 = 0 : WEIGHT1 = 0 : REPS1 = 0
        SET2 = 0 : WEIGHT2 = 0 : REPS2 = 0
        SET3 = 0 : WEIGHT3 = 0 : REPS3 = 0


        strSQLconnect = New System.Data.SqlServerCe.SqlCeConnection _
         ("Data Source=\My Documents\pww_dbase.sdf")
        ' Opens the same file the save handler writes. The reader and the connection are both
        ' closed after the loop.
        strSQLconnect.Open()
        ' Rows sort newest date first, then newest row first within a date, and only the first
        ' three rows of the newest date are used: the last save, its third line first. Rows saved
        ' from blank boxes, all zeros, are read too, so a blank line comes back blank.
        strSQL = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        ' The exercise name is bound as a parameter rather than joined into the query text.
        strSQL = strSQL & "(exercise = ?"
        strSQL = strSQL & ")  ORDER BY date DESC,exercise_id DESC"
        strSQLcmnd = New System.Data.SqlServerCe.SqlCeCommand(strSQL, strSQLconnect)
        strSQLcmnd.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", System.Data.SqlDbType.NChar, 35))
        strSQLcmnd.Parameters.Item("exercise").Value = thisexercise
        strSQLdatareader = strSQLcmnd.ExecuteReader()


        While strSQLdatareader.Read()
            ' The first row sets lastdate, and every later row is compared with it.
            If exdifcounter = 1 Then lastdate = CDate(strSQLdatareader("date"))
            ' Dates are stored from Date.Today with no time part, so this test holds for every row
            ' of one day, and the loop stops at the first older day.
            If CDate(strSQLdatareader("date")) <> lastdate Then Exit While

            ' Rows arrive newest first, so row 1 fills the third line, row 2 the second and row 3
            ' the first. For example, ids 12, 11 and 10 on the newest date put 12 on the third
            ' line and 10 on the first. A fourth or later row on the same date matches no branch
            ' and is skipped, though the loop keeps reading until the date changes.
            If exdifcounter = 3 Then

                SET1 = CInt(strSQLdatareader("set_number"))
                WEIGHT1 = CInt(strSQLdatareader("weight"))
                REPS1 = CInt(strSQLdatareader("reps"))

            ElseIf exdifcounter = 2 Then

                SET2 = CInt(strSQLdatareader("set_number"))
                WEIGHT2 = CInt(strSQLdatareader("weight"))
                REPS2 = CInt(strSQLdatareader("reps"))

            ElseIf exdifcounter = 1 Then

                SET3 = CInt(strSQLdatareader("set_number"))
                WEIGHT3 = CInt(strSQLdatareader("weight"))
                REPS3 = CInt(strSQLdatareader("reps"))


            End If

            exdifcounter = exdifcounter + 1

        End While

        ' Both are closed before the message box below, so the file is not held open while the
        ' message waits.
        strSQLdatareader.Close()
        strSQLconnect.Close()

        ' exdifcounter is still 1 only when no row was read.
        If exdifcounter = 1 Then

            ' The boxes are still filled below. With no rows every value is 0, so every box ends
            ' up blank.
            MsgBox("Sorry, There are no entries to display for this exercise.", , "Workout Wizard")

        End If

        'populate text boxes with retrieved data

        TextBox1.Text = SET1
        ' Assigning an Integer to Text writes its digits, and CDbl reads them back so that each 0
        ' becomes a blank box. This also blanks a real 0 that was entered and saved.
        If CDbl(TextBox1.Text) = 0 Then TextBox1.Text = ""
        TextBox2.Text = WEIGHT1
        If CDbl(TextBox2.Text) = 0 Then TextBox2.Text = ""
        TextBox3.Text = REPS1
        If CDbl(TextBox3.Text) = 0 Then TextBox3.Text = ""

        ' Second line, filled from the second newest row of the date.
        TextBox4b.Text = SET2
        If CDbl(TextBox4b.Text) = 0 Then TextBox4b.Text = ""
        TextBox5.Text = WEIGHT2
        If CDbl(TextBox5.Text) = 0 Then TextBox5.Text = ""
        TextBox6.Text = REPS2
        If CDbl(TextBox6.Text) = 0 Then TextBox6.Text = ""

        ' Third line, filled from the newest row of the date.
        TextBox7b.Text = SET3
        If CDbl(TextBox7b.Text) = 0 Then TextBox7b.Text = ""
        TextBox8.Text = WEIGHT3
        If CDbl(TextBox8.Text) = 0 Then TextBox8.Text = ""
        TextBox9.Text = REPS3
        If CDbl(TextBox9.Text) = 0 Then TextBox9.Text = ""

    End Sub


End Class
