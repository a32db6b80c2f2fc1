' Runs a keypad-driven workout sheet for one exercise that records three sets and stores them in a
' local SQL Server Compact database; each set is a set number, a weight and a rep count. Image
' keys add digits to whichever of nine text boxes has focus. A next key moves focus along the
' boxes, and a clear key empties one box or, on a second press, all nine; form-level counters
' carry that state between clicks. The save key writes three rows to workout_ppc, ticking the
' check box runs autofill to read back the latest day's rows for this exercise, and unticking
' clears the boxes again. The menu item opens a fresh WorkoutWizard form.
Imports System.Data.SqlServerCe
Partial Public Class Lying_Side_Lateral_Raises_Sheet
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Integer copies of the nine boxes, kept in step by the keypad, clear and save handlers. Boxes
    ''' 1 to 3 hold the set number, weight and reps of the first line, 4b to 6 the second line, and
    ''' 7b to 9 the third line.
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
    ''' Pending clear-all flag: 1 means the last action was a single-box clear, so the next clear
    ''' press empties all nine boxes. Every digit press and every box gaining focus puts it back to
    ''' 0.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' Save guard: it is 1 while the save handler runs, so a second tap on the save key during a
    ''' save is ignored. It returns to 0 when the save finishes or fails.
    ''' </summary>
    Dim savecounter As Integer = 0
    ''' <summary>
    ''' Written into every row this form saves; set just before the inserts.
    ''' </summary>
    Dim user_name As String
    ''' <summary>
    ''' Date stored with every row of one save; autofill groups the rows it reads by this value.
    ''' </summary>
    Dim workout_date As Date
    ''' <summary>
    ''' Exercise name written by the save and used by autofill as its WHERE filter, so both methods
    ''' must set the same text for autofill to find saved rows.
    ''' </summary>
    Dim thisexercise As String
    ''' <summary>
    ''' Values handed to the three INSERT commands, one set number, weight and reps triple per row,
    ''' filled from the box copies just before saving.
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
    ''' Toggle for CheckBox1: 0 means the next check-state change runs autofill, and 1 means it
    ''' clears the boxes. It follows the number of changes, not the box's actual state.
    ''' </summary>
    Dim checkboxcounter As Integer = 0
    ''' <summary>
    ''' Values read back by autofill. SET1, WEIGHT1 and REPS1 fill the first line of boxes, and a 0
    ''' left in any of these nine shows as an empty box.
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
    ''' Entry point: runs this form as the main window, and the message loop lasts until the form
    ''' closes.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New Lying_Side_Lateral_Raises_Sheet)
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Keeps one WorkoutWizard in the shared formTracker slot. An existing one is closed before
        ' a new one replaces it, so repeated menu clicks do not pile up copies held in that slot.
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If

        formTracker.frmWorkoutWizard.Show()
    End Sub

    Private Sub Lying_Side_Lateral_Raises_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The digit and clear keys act only on a focused box, so focus starts on the first
        ' set-number box to give the first key press a target.
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Key 1. The pressed digit is appended to the text of whichever box has focus; nothing else
    ''' tells the handler which box to edit, so the keys depend on focus staying in the box while
    ''' the image is tapped. clrcounter is zeroed so that a digit pressed between two clear presses
    ''' cancels the pending clear-all.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "1"
            ' Text > 10000 compares the box text as a number. Once the appended text passes 10000,
            ' the box restarts with only the pressed digit: '1000' then 1 gives '10001', which
            ' resets to '1', while '9999' or '10000' is kept. So a box reaches at most 10000
            ' through the keypad.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If
            ' Converts the box text into its Integer copy. A leading zero, as in '05', gives 5
            ' while the box still shows '05'.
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
    ''' Key 2: the same append, 10000 limit and Integer copy as key 1, using digit 2. Example:
    ''' '5000' then 2 gives '50002', over the limit, so the box becomes '2'.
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
    ''' Key 3: same steps as key 1 with digit 3. Example: '333' then 3 gives '3333', which stays
    ''' because it is not above 10000.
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
    ''' Key 4: same steps as key 1 with digit 4. Example: '2500' then 4 gives '25004', which is over
    ''' the limit, so the box becomes '4'.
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
    ''' Key 5: same steps as key 1 with digit 5. An empty box becomes '5', and its copy becomes 5.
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
    ''' Key 6: same steps as key 1 with digit 6. Example: '1200' then 6 gives '12006', which resets
    ''' to '6'.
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
    ''' Key 7: same steps as key 1 with digit 7. Example: '70' then 7 gives '707', which is kept.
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
    ''' Key 8: same steps as key 1 with digit 8. Example: '9000' then 8 gives '90008', which resets
    ''' to '8'.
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
    ''' Key 9: same steps as key 1 with digit 9. Example: '999' then 9 gives '9999', which is kept
    ''' as the largest four-digit entry.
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
    ''' Key 0. On an empty box it gives '0', so the copy is 0. Past the limit the box resets to '0':
    ''' '10000' then 0 gives '100000', which becomes '0'.
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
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
    ''' Clear key, used with two presses. The first press empties only the focused box and arms
    ''' clrcounter. A second press, with no digit press or focus change in between, empties all nine
    ''' boxes.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        ' Second press: wipe every box and its Integer copy, then send focus back to the first
        ' box.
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
            ' When this focus move succeeds, TextBox1 is focused by the time the checks below run.
            ' The TextBox1 block then clears it again and sets clrcounter back to 1, so one more
            ' press clears all nine once more.
            TextBox1.Focus()
        End If
        ' First press, or the follow-through after a full clear: empty just the focused box and
        ' arm the clear-all.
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
    ''' Moving into any box disarms the pending clear-all, so a clear press after a change of box
    ''' empties only the new box. Each of the nine boxes has a handler like this one.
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
    ''' Next key: moves focus one box along the order 1, 2, 3, 4b, 5, 6, 7b, 8, 9 and wraps from 9
    ''' back to 1. When no box has focus, it does nothing.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' test stops the chain after one move. Without it, after TextBox1.Focus() the next check
        ' would find TextBox2 focused and move again, so a single tap would carry focus through
        ' every later check.
        Dim test As Integer = 0
        If TextBox1.Focused = True And test = 0 Then
            TextBox2.Focus()
            test = 1
        End If
        If TextBox2.Focused = True And test = 0 Then
            TextBox3.Focus()
            test = 1
        End If
        If TextBox3.Focused = True And test = 0 Then
            TextBox4b.Focus()
            test = 1
        End If
        If TextBox4b.Focused = True And test = 0 Then
            TextBox5.Focus()
            test = 1
        End If
        If TextBox5.Focused = True And test = 0 Then
            TextBox6.Focus()
            test = 1
        End If
        If TextBox6.Focused = True And test = 0 Then
            TextBox7b.Focus()
            test = 1
        End If
        If TextBox7b.Focused = True And test = 0 Then
            TextBox8.Focus()
            test = 1
        End If
        If TextBox8.Focused = True And test = 0 Then
            TextBox9.Focus()
            test = 1
        End If
        If TextBox9.Focused = True And test = 0 Then
            TextBox1.Focus()
            test = 1
        End If
    End Sub

    ''' <summary>
    ''' Save key. Turns the nine boxes into three rows of workout_ppc dated today, then asks whether
    ''' more sets follow. Yes clears the boxes for another entry; No clears them and hides the form.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        'If the savecounter is 0 then throw the click else process the click.
        If savecounter = 0 Then

            'Increment the savecounter so multiple clicks will 
            'not happen.
            savecounter = 1

            ' Put any empty fields putting a 0 in them
            If TextBox1.Text = "" Then TextBox1.Text = 0
            ' Assigning the number 0 stores the text '0', so the Integer conversion below has
            ' digits to read for any box left empty.
            If TextBox2.Text = "" Then TextBox2.Text = 0
            If TextBox3.Text = "" Then TextBox3.Text = 0
            If TextBox4b.Text = "" Then TextBox4b.Text = 0
            If TextBox5.Text = "" Then TextBox5.Text = 0
            If TextBox6.Text = "" Then TextBox6.Text = 0
            If TextBox7b.Text = "" Then TextBox7b.Text = 0
            If TextBox8.Text = "" Then TextBox8.Text = 0
            If TextBox9.Text = "" Then TextBox9.Text = 0

            'Convert each textboxes textual content to
            'integer data;set each textboxvalue equal to
            'these results. (New assignments).
            textbox1Value = Me.TextBox1.Text
            textbox2Value = Me.TextBox2.Text
            textbox3Value = Me.TextBox3.Text
            textbox4bValue = Me.TextBox4b.Text
            textbox5Value = Me.TextBox5.Text
            textbox6Value = Me.TextBox6.Text
            textbox7bValue = Me.TextBox7b.Text
            textbox8Value = Me.TextBox8.Text
            textbox9Value = Me.TextBox9.Text

            'Assign the TextBoxValue data to the set, weight
            'and reps fields
            exSet1 = textbox1Value
            ' Boxes map by position: in each line the first box is the set number, the second the
            ' weight and the third the reps.
            exWeight1 = textbox2Value
            exReps1 = textbox3Value
            exSet2 = textbox4bValue
            exWeight2 = textbox5Value
            exReps2 = textbox6Value
            exSet3 = textbox7bValue
            exWeight3 = textbox8Value
            exReps3 = textbox9Value

            'Insert workout records into the workoutwizard database

            'Since there are 3 sets of data for each exercise
            'we will create 3 insert commands; finally we
            'open the connection and insert the rows into the database.

            'Assign the TextBoxValue data to the set, weight
            'and reps fields
            exSet1 = textbox1Value
            exWeight1 = textbox2Value
            exReps1 = textbox3Value
            exSet2 = textbox4bValue
            exWeight2 = textbox5Value
            exReps2 = textbox6Value
            exSet3 = textbox7bValue
            exWeight3 = textbox8Value
            exReps3 = textbox9Value

            ' Today has no time part, so every save on the same day carries the same date value,
            ' and autofill orders those rows by exercise_id instead of time.
            workout_date = System.DateTime.Today()

            ' Every row saved here carries this fixed user name; autofill does not filter on it.
            user_name = "xxx"

            ' Must match the name that autofill filters on, which autofill sets itself, or ticking
            ' the check box will not find these rows. The parameter below holds up to 35
            ' characters.
            thisexercise = "Lying Side Lateral Raises"

            'Create a connection
            Dim conn As SqlCeConnection = Nothing
            Try
                ' The connection to the database file stays closed until just before the first
                ' insert. The Finally block closes it on every path that opened it.
                conn = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")

                'Create three commands
                Dim cmd As SqlCeCommand = conn.CreateCommand()
                ' One command per line of boxes. All three share this connection, so the single
                ' Open before the first insert serves all three.
                Dim cmd2 As SqlCeCommand = conn.CreateCommand()
                Dim cmd3 As SqlCeCommand = conn.CreateCommand()

                '''''1ST SET OF EXERCISE DATA

                'Set the INSERT command up for SET1
                'Add parameters to the command for this set.
                cmd.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " & _
                                    "Values (?,?,?,?,?,?)"
                ' The ? placeholders bind by position, so these Add calls must stay in the same
                ' order as the column list. The names serve only for the Item lookups below.
                cmd.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                cmd.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                cmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                cmd.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                cmd.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                cmd.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                'Assign the values of SET1 to the parameters
                'we set up for this command.
                cmd.Parameters.Item("user_name").Value = user_name
                ' All three rows share the same name, date and exercise; only set number, weight
                ' and reps differ between them.
                cmd.Parameters.Item("date").Value = workout_date
                cmd.Parameters.Item("exercise").Value = thisexercise
                cmd.Parameters.Item("set_number").Value = exSet1
                cmd.Parameters.Item("weight").Value = exWeight1
                cmd.Parameters.Item("reps").Value = exReps1

                'Open the connection.
                conn.Open()
                ' Execute this command (insert this row)
                cmd.ExecuteNonQuery()

                '''''2ND SET OF EXERCISE DATA

                'Set the INSERT command up for SET2
                'Add parameters to the command for this set.
                cmd2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " & _
                                    "Values (?,?,?,?,?,?)"
                ' Same parameter layout as the first command. This row is written only after the
                ' first insert has run, and with no transaction around them each insert stands
                ' alone, so if this one fails the first row stays in the table.
                cmd2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                cmd2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                cmd2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                cmd2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                cmd2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                cmd2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                'Assign the values of SET2 to the parameters
                'we set up for this command.
                cmd2.Parameters.Item("user_name").Value = user_name
                cmd2.Parameters.Item("date").Value = workout_date
                cmd2.Parameters.Item("exercise").Value = thisexercise
                ' Second line of boxes: 4b, 5 and 6.
                cmd2.Parameters.Item("set_number").Value = exSet2
                cmd2.Parameters.Item("weight").Value = exWeight2
                cmd2.Parameters.Item("reps").Value = exReps2

                'Execute this command (insert this row)
                cmd2.ExecuteNonQuery()

                '''''3RD SET OF EXERCISE DATA

                'Set the INSERT command up for SET3
                'Add parameters to the command for this set.
                cmd3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " & _
                                    "Values (?,?,?,?,?,?)"
                ' The third command repeats the layout for the third line of boxes. Autofill puts
                ' the first row it reads into this third line.
                cmd3.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                cmd3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                cmd3.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                cmd3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                cmd3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                cmd3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                'Assign the values of SET3 to the parameters
                'we set up for this command.
                cmd3.Parameters.Item("user_name").Value = user_name
                cmd3.Parameters.Item("date").Value = workout_date
                cmd3.Parameters.Item("exercise").Value = thisexercise
                cmd3.Parameters.Item("set_number").Value = exSet3
                cmd3.Parameters.Item("weight").Value = exWeight3
                cmd3.Parameters.Item("reps").Value = exReps3

                'Execute this command (insert this row)
                cmd3.ExecuteNonQuery()

            Catch exp As SqlCeException
                ' Only SqlCeException is handled here. The message names the exercise, savecounter
                ' returns to 0 so save can be tapped again, and Exit Sub skips the prompt below
                ' while Finally still closes the connection.
                MsgBox("Your " & Me.thisexercise & " sets could not be saved. " & exp.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                savecounter = 0
                Exit Sub
            Finally
                'If we opened the connection (in the Try) then 
                'close the connection
                If conn.State = ConnectionState.Open Then conn.Close()
            End Try

            Dim msg As Microsoft.VisualBasic.MsgBoxResult
            ' Reached only after all three inserts ran. The Yes/No answer decides whether the form
            ' stays up for more sets.
            msg = MsgBox("Your " & Me.thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")
            If msg = MsgBoxResult.Yes Then
                'Clear the screen entries of sets weights reps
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
                ' Unticking resets the autofill toggle. If the box was ticked, this raises
                ' CheckStateChanged, whose second branch clears the boxes again and sets
                ' checkboxcounter to 0; if it was already unticked, no event fires and the counter
                ' keeps its value.
                CheckBox1.CheckState = CheckState.Unchecked
                TextBox1.Focus()

            End If
            ' Same clearing as the Yes branch, followed by hiding the form.
            If msg = MsgBoxResult.No Then
                'Clear the screen entries of sets weights reps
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
                ' Hiding keeps the form object and its fields. A later Show of this same instance
                ' starts with the boxes already emptied.
                Me.Hide()
            End If
            ' Re-arms the save key for the next save, whichever answer was given.
            savecounter = 0
        End If

    End Sub

    ''' <summary>
    ''' Acts on alternate state changes: the first runs autofill, the next clears all nine boxes and
    ''' returns focus to the first box, and so on. Example: tick runs autofill and sets the counter
    ''' to 1; untick clears the boxes and sets it to 0.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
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
    ''' Called when the check box is ticked. It replaces whatever the boxes held with the latest
    ''' day's saved sets and opens and closes its own connection. It sets only the box text, not the
    ''' textbox*Value copies; saving re-reads the text, so those copies need not match.
    ''' </summary>
    Public Sub autofill()
        ' counter picks the line, the last save's third line first. Rows after the third are read
        ' and ignored; reading stops at the first row of an older date. Lines saved blank
        ' (0, 0, 0) are read too.
        Dim counter As Integer = 1
        Dim lastDate As Date
        thisexercise = "Lying Side Lateral Raises"
        ' All nine read-back values start at 0, so any line with no matching row ends up as empty
        ' boxes.
        SET1 = 0 : WEIGHT1 = 0 : REPS1 = 0
        SET2 = 0 : WEIGHT2 = 0 : REPS2 = 0
        SET3 = 0 : WEIGHT3 = 0 : REPS3 = 0

        ' The boxes are emptied first; their final values are written only after the reader is
        ' done.
        Me.TextBox1.Text = ""
        Me.TextBox2.Text = ""
        Me.TextBox3.Text = ""
        Me.TextBox4b.Text = ""
        Me.TextBox5.Text = ""
        Me.TextBox6.Text = ""
        Me.TextBox7b.Text = ""
        Me.TextBox8.Text = ""
        Me.TextBox9.Text = ""


        Dim conn As SqlCeConnection = _
                           New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        ' The reader needs the connection open until rdr.Close, so the connection is closed only
        ' after the reader.
        conn.Open()
        Dim strSQL As String = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        strSQL &= "(exercise = ?"
        ' The newest date comes first; within one date, descending exercise_id decides which rows
        ' counter 1, 2 and 3 see.
        strSQL &= ")  ORDER BY date DESC,exercise_id DESC"
        Dim cmd As New SqlCeCommand(strSQL, conn)
        ' Same NChar(35) shape as the save's exercise parameter, with its value taken from
        ' thisexercise above.
        cmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        cmd.Parameters.Item("exercise").Value = thisexercise
        Dim rdr As SqlCeDataReader = cmd.ExecuteReader()
        While rdr.Read()
            If counter = 1 Then lastDate = rdr("date")
            If rdr("date") <> lastDate Then Exit While
            If counter = 3 Then
                SET1 = rdr("set_number")
                WEIGHT1 = rdr("weight")
                REPS1 = rdr("reps")
            ElseIf counter = 2 Then
                SET2 = rdr("set_number")
                WEIGHT2 = rdr("weight")
                REPS2 = rdr("reps")
            ElseIf counter = 1 Then
                SET3 = rdr("set_number")
                WEIGHT3 = rdr("weight")
                REPS3 = rdr("reps")
            End If
            ' Counts every row read, including ignored ones, so the no-entries test below sees 1
            ' only when nothing was read.
            counter = counter + 1
        End While
        ' The reader is closed before the connection it reads through.
        rdr.Close()
        conn.Close()
        ' counter is still 1 when no row came back. The boxes are still filled below.
        If counter = 1 Then MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
        ' Text = SET1 stores the number as text, and the test after it compares that text with 0
        ' as a number, so a stored 0 shows as an empty box. Example: a saved line of 0, 0, 0
        ' leaves all three boxes of its line empty, as if no row had been read.
        Me.TextBox1.Text = SET1
        If (TextBox1.Text = 0) Then TextBox1.Text = ""
        Me.TextBox2.Text = WEIGHT1
        If (TextBox2.Text = 0) Then TextBox2.Text = ""
        Me.TextBox3.Text = REPS1
        If (TextBox3.Text = 0) Then TextBox3.Text = ""

        ' Second line of boxes, from the row read second.
        Me.TextBox4b.Text = SET2
        If (TextBox4b.Text = 0) Then TextBox4b.Text = ""
        Me.TextBox5.Text = WEIGHT2
        If (TextBox5.Text = 0) Then TextBox5.Text = ""
        Me.TextBox6.Text = REPS2
        If (TextBox6.Text = 0) Then TextBox6.Text = ""

        ' Third line of boxes, from the first row read.
        Me.TextBox7b.Text = SET3
        If (TextBox7b.Text = 0) Then TextBox7b.Text = ""
        Me.TextBox8.Text = WEIGHT3
        If (TextBox8.Text = 0) Then TextBox8.Text = ""
        Me.TextBox9.Text = REPS3
        If (TextBox9.Text = 0) Then TextBox9.Text = ""

    End Sub
End Class
