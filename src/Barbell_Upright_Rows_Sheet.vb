' Runs a single entry form for one fixed exercise. An on-screen number pad made of picture boxes
' feeds nine text boxes, laid out as three rows of set number, weight and reps. Each digit handler
' appends to whichever box has focus and copies the text into a matching integer field; the
' navigation key moves focus from box to box, and the clear key empties one box or, pressed twice
' in a row, all of them. The save key copies the nine values into per-set fields, inserts three
' rows into the workout_ppc table of a SQL Server Compact file, then asks whether more sets follow
' and either resets the form or hides it. Checking the check box runs autofill, which reads the
' latest day's rows for this exercise back into the boxes, and unchecking clears them; clrcounter,
' savecounter and checkboxcounter carry state between these handlers across clicks.
Imports System.Data.SqlServerCe

Partial Public Class Barbell_Upright_Rows_Sheet
    ''' <summary>
    ''' Integer copy of TextBox1's text, refreshed after every digit press and at save, and set back
    ''' to 0 by each clear path. The fields down to textbox9Value follow the same pattern for their
    ''' own boxes.
    ''' </summary>
    Private textbox1Value As Integer
    Private textbox2Value As Integer
    Private textbox3Value As Integer
    ''' <summary>
    ''' Copy of TextBox4b, the first box of the second row; at save it becomes exSet2.
    ''' </summary>
    Private textbox4bValue As Integer
    Private textbox5Value As Integer
    Private textbox6Value As Integer
    ''' <summary>
    ''' Copy of TextBox7b, the first box of the third row; at save it becomes exSet3.
    ''' </summary>
    Private textbox7bValue As Integer
    Private textbox8Value As Integer
    Private textbox9Value As Integer
    ''' <summary>
    ''' 1 after a clear press has emptied the focused box, so the next clear press empties all nine.
    ''' Any digit press, or any box gaining focus, puts it back to 0.
    ''' </summary>
    Private clrcounter As Integer = 0
    ''' <summary>
    ''' 1 while a save is in progress, including while its message boxes wait, so that a second tap
    ''' on the save key in that time does nothing.
    ''' </summary>
    Private savecounter As Integer = 0
    ''' <summary>
    ''' These three values go into every inserted row. All three are set inside the save handler,
    ''' and autofill also sets thisexercise before it queries.
    ''' </summary>
    Private user_name As String
    Private workout_date As Date
    Private thisexercise As String
    ''' <summary>
    ''' Per-set values handed to the three insert commands: set 1 comes from TextBox1 to TextBox3,
    ''' set 2 from TextBox4b to TextBox6, and set 3 from TextBox7b to TextBox9.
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
    ''' Counts check-state changes of CheckBox1 instead of reading the check state. At 0 the next
    ''' change runs autofill; at 1 the next change clears the boxes. The save handler's unchecking
    ''' keeps it in step with the box.
    ''' </summary>
    Private checkboxcounter As Integer = 0
    ''' <summary>
    ''' These hold the set, weight and reps read by the last recall. Each recall sets them to 0
    ''' first.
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
    ''' Builds the designer controls; this must run before any handler touches the text boxes or
    ''' picture boxes.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Entry point that runs this form as the main window, so the message loop ends when this form
    ''' closes.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New Barbell_Upright_Rows_Sheet)
    End Sub

    ''' <summary>
    ''' Always shows a fresh WorkoutWizard. If formTracker already holds one, it is closed first, so
    ''' this handler never leaves two tracked wizards open.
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
    ''' Puts focus in TextBox1, because the number pad writes only into a focused box and a press
    ''' would otherwise change nothing.
    ''' </summary>
    Private Sub Barbell_Upright_Rows_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        TextBox1.Focus()

    End Sub

    ''' <summary>
    ''' Digit 1 key. Because focus can sit in only one box, at most one of the nine blocks below
    ''' runs. Resetting clrcounter means a later clear press empties just one box instead of all
    ''' nine.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        clrcounter = 0
        'this handles all numeric input events via the number pad. 
        'based on which textbox is focused, this sub routine will update that textbox with the 
        'numeric value pushed on the number pad.
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "1"
            ' The text is compared with 10000 as a number, not as a string. Example: "1000" plus
            ' "1" is "10001", which exceeds 10000, so the box restarts at "1"; "999" plus "1"
            ' gives "9991" and is kept.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If
            ' Keeps the integer field equal to the box text; the save handler reads every box
            ' again anyway.
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "1"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "1"
            End If
            ' textbox2Value is the weight of the first set and becomes exWeight1 at save.
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "1"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "1"
            End If
            ' textbox3Value is the reps of the first set and becomes exReps1 at save.
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "1"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "1"
            End If
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "1"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "1"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "1"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "1"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "1"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "1"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "1"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "1"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "1"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "1"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' Digit 2 key; same flow as the digit 1 key, appending "2" to the focused box and refreshing
    ''' its integer field.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0
        'this handles all numeric input events via the number pad. 
        'based on which textbox is focused, this sub routine will update that textbox with the 
        'numeric value pushed on the number pad.
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "2"
            ' Example: "5000" plus "2" is "50002", which is over the cap, so the box becomes "2".
            ' The reset starts the number over; it does not drop the extra digit.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "2"
            End If
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "2"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "2"
            End If
            ' Weight of the first set, copied into exWeight1 when saved.
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "2"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "2"
            End If
            ' Reps of the first set, copied into exReps1 when saved.
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "2"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "2"
            End If
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "2"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "2"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "2"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "2"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "2"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "2"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "2"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "2"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "2"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "2"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' Digit 3 key, appending "3" to whichever box has focus.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0
        'this handles all numeric input events via the number pad. 
        'based on which textbox is focused, this sub routine will update that textbox with the 
        'numeric value pushed on the number pad.
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "3"
            ' Example: "1234" plus "3" is "12343", which is over 10000, so only "3" remains. Any
            ' box therefore holds at most 10000 after a key press.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "3"
            End If
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "3"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "3"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "3"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "3"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "3"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "3"
            End If
            ' Set number of the second set; this is the box the navigation key reaches after
            ' TextBox3.
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "3"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "3"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "3"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "3"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "3"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "3"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "3"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "3"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "3"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "3"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' Digit 4 key, appending "4" to the focused box.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0
        'this handles all numeric input events via the number pad. 
        'based on which textbox is focused, this sub routine will update that textbox with the 
        'numeric value pushed on the number pad.
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "4"
            ' An empty box plus "4" is "4", which passes the check. The cap resets rather than
            ' trims: "9999" plus "4" becomes "4", not "9999".
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "4"
            End If
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "4"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "4"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "4"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "4"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "4"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "4"
            End If
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "4"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "4"
            End If
            ' Weight of the second set, copied into exWeight2 when saved.
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "4"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "4"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "4"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "4"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "4"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "4"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "4"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "4"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' Digit 5 key, appending "5" to the focused box.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0
        'this handles all numeric input events via the number pad. 
        'based on which textbox is focused, this sub routine will update that textbox with the 
        'numeric value pushed on the number pad.
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "5"
            ' Example: "2000" plus "5" is "20005", which is over 10000, so the box becomes "5".
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "5"
            End If
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "5"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "5"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "5"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "5"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "5"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "5"
            End If
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "5"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "5"
            End If
            ' Reps of the second set, stored as exReps2 on save.
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "5"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "5"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "5"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "5"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "5"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "5"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "5"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "5"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' Digit 6 key, appending "6" to the focused box.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0
        'this handles all numeric input events via the number pad. 
        'based on which textbox is focused, this sub routine will update that textbox with the 
        'numeric value pushed on the number pad.
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "6"
            ' Example: "600" plus "6" is "6006", which stays under the cap and is kept.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "6"
            End If
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "6"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "6"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "6"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "6"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "6"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "6"
            End If
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "6"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "6"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "6"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "6"
            End If
            ' Reps of the second set, copied into exReps2 when saved.
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "6"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "6"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "6"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "6"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "6"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "6"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' Digit 7 key, appending "7" to the focused box.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0
        'this handles all numeric input events via the number pad. 
        'based on which textbox is focused, this sub routine will update that textbox with the 
        'numeric value pushed on the number pad.
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "7"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "7"
            End If
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "7"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "7"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "7"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "7"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "7"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "7"
            End If
            ' Set number of the second set; stored as exSet2.
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "7"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "7"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "7"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "7"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "7"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "7"
            End If
            ' Set number of the third set, stored as exSet3.
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "7"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "7"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "7"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "7"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' Digit 8 key, appending "8" to the focused box.
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0
        'this handles all numeric input events via the number pad. 
        'based on which textbox is focused, this sub routine will update that textbox with the 
        'numeric value pushed on the number pad.
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "8"
            ' Example: "1008" plus "8" is "10088", which is over 10000, so the box becomes "8".
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "8"
            End If
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "8"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "8"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "8"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "8"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "8"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "8"
            End If
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "8"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "8"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "8"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "8"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "8"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "8"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "8"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "8"
            End If
            ' Weight of the third set, copied into exWeight3 when saved.
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "8"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "8"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' Digit 9 key, appending "9" to the focused box.
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0
        'this handles all numeric input events via the number pad. 
        'based on which textbox is focused, this sub routine will update that textbox with the 
        'numeric value pushed on the number pad.
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "9"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "9"
            End If
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "9"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "9"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "9"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "9"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "9"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "9"
            End If
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "9"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "9"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "9"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "9"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "9"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "9"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "9"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "9"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "9"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "9"
            End If
            ' Reps of the third set, copied into exReps3 when saved.
            textbox9Value = TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' Zero key. Leading zeros stay in the text: an empty box becomes "0", then "00", while the
    ''' integer field stays 0.
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        'this handles all numeric input events via the number pad. 
        'based on which textbox is focused, this sub routine will update that textbox with the 
        'numeric value pushed on the number pad.
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "0"
            ' "1000" plus "0" is exactly "10000" and is kept, because the test is strictly
            ' greater; "10000" plus "0" is "100000", so the box resets to "0".
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "0"
            End If
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "0"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "0"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "0"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "0"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "0"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "0"
            End If
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "0"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "0"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "0"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "0"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "0"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "0"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "0"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "0"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "0"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "0"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' Clear key. A first press empties only the focused box and sets clrcounter to 1. A second
    ''' press, with no digit press or focus change in between, finds clrcounter at 1 and empties all
    ''' nine boxes.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        ' The full reset runs before the per-box checks below. If TextBox1 holds focus after the
        ' call at the end of this block, the TextBox1 check also runs in the same press and sets
        ' clrcounter back to 1.
        If clrcounter = 1 Then
            'FUNCTION: double clear button press to reset all text boxes and focus on the text box 1 in the first set.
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
            ' Cleared here before focus moves; the per-box checks that follow may set it again.
            clrcounter = 0
            TextBox1.Focus()
        End If
        'this handles all clear button presses, and clearing previous inputs. 
        'clear sequence: pressing clear will erase the focused textbox. 
        'pressing clear again will erase all textboxes and set the focus from which ever textbox has focus, to textbox 1.
        If TextBox1.Focused Then
            ' Only a focused box is emptied. With no box focused and clrcounter at 0, a clear
            ' press changes nothing.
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
    ''' Moving focus to any box, by tapping it or with the navigation key, cancels a pending double
    ''' clear, so the next clear press empties only the newly focused box.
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
    ''' Navigation key. It moves focus one box forward in the order 1, 2, 3, 4b, 5, 6, 7b, 8, 9 and
    ''' then back to 1. With no box focused it does nothing.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' breaker lets only one move happen per tap. Without it, focusing TextBox2 would make the
        ' next test see TextBox2 focused and move again, cascading through every later test until
        ' the last one sends focus to TextBox1.
        Dim breaker As Integer = 0
        'UNIQUE for this control
        '---------------------
        'scrolling control
        '---------------------
        'this handles navigation between text boxes via the navigation button.
        'it moves around the numeric input between three sets and nine input boxes. Navigation 
        'through the boxes, is across the row of TB1-3, then the second row of TB4-6, and so on...
        If TextBox1.Focused And breaker = 0 Then
            TextBox2.Focus()
            breaker = 1
        End If
        If TextBox2.Focused And breaker = 0 Then
            TextBox3.Focus()
            breaker = 1
        End If
        If TextBox3.Focused And breaker = 0 Then
            TextBox4b.Focus()
            breaker = 1
        End If
        If TextBox4b.Focused And breaker = 0 Then
            TextBox5.Focus()
            breaker = 1
        End If
        If TextBox5.Focused And breaker = 0 Then
            TextBox6.Focus()
            breaker = 1
        End If
        If TextBox6.Focused And breaker = 0 Then
            TextBox7b.Focus()
            breaker = 1
        End If
        If TextBox7b.Focused And breaker = 0 Then
            TextBox8.Focus()
            breaker = 1
        End If
        If TextBox8.Focused And breaker = 0 Then
            TextBox9.Focus()
            breaker = 1
        End If
        ' This wrap from the last box to the first is the final test, so the breaker is what stops
        ' a move into TextBox9 from wrapping straight back.
        If TextBox9.Focused And breaker = 0 Then
            TextBox1.Focus()
            breaker = 1
        End If


    End Sub
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        If savecounter = 0 Then 'this if statement ensures double-taps of the enter button do not phantom save.
            ' Stays 1 for the rest of this handler, including while the message boxes wait. It is
            ' reset only at the end or in the SqlCeException branch.
            savecounter = 1
            'UNIQUE for this control
            'this handles all saves, and preparations for saves. empty input boxes are saved as zero,
            'and each of the three sets is written to the database as its own row.

            If TextBox1.Text = "" Then
                ' Assigning the integer 0 stores the text "0", so the conversions below never meet
                ' an empty string and a blank box is saved as 0.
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
            ' Re-reads every box instead of trusting the integer fields, because autofill fills
            ' the boxes without updating those fields; this is what lets recalled values be saved
            ' again.
            textbox1Value = TextBox1.Text
            textbox2Value = TextBox2.Text
            textbox3Value = TextBox3.Text
            textbox4bValue = TextBox4b.Text
            textbox5Value = TextBox5.Text
            textbox6Value = TextBox6.Text
            textbox7bValue = TextBox7b.Text
            textbox8Value = TextBox8.Text
            textbox9Value = TextBox9.Text


            ' Each row of three boxes is the set number, weight and reps of one set. Example:
            ' boxes "1", "95", "10" give exSet1 1, exWeight1 95 and exReps1 10.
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
            ' DateTime.Today has no time of day, so every save made on the same day gets the same
            ' date value. Autofill tells two same-day saves apart by exercise_id.
            workout_date = DateTime.Today
            ''read result from message box to navigate user from excercise save to add existing or new excercise, 
            ''or no more workout on quit
            Dim result As MsgBoxResult

            Dim date1 As DateTime = workout_date
            user_name = "xxx"
            ' Must match the string autofill queries with, because rows are found again only by
            ' this exercise value.
            thisexercise = "Barbell Upright Rows"

            Dim con As SqlCeConnection = Nothing


            Try
                ' One connection serves all three inserts. It is opened just before the first
                ' ExecuteNonQuery and closed in Finally.
                con = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
                Dim cmd1 As SqlCeCommand = con.CreateCommand()
                Dim cmd2 As SqlCeCommand = con.CreateCommand()
                Dim cmd3 As SqlCeCommand = con.CreateCommand()

                ' The ? markers are filled by position, so the parameters must be added in the
                ' same order as the column list. The names are used only to set the values below.
                cmd1.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " _
                    & "Values (?,?,?,?,?,?)"
                cmd1.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                cmd1.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                cmd1.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                cmd1.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                cmd1.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                cmd1.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                cmd1.Parameters("user_name").Value = user_name
                cmd1.Parameters("date").Value = workout_date
                cmd1.Parameters("exercise").Value = thisexercise
                cmd1.Parameters("set_number").Value = exSet1
                cmd1.Parameters("weight").Value = exWeight1
                cmd1.Parameters("reps").Value = exReps1
                con.Open()
                ' The three inserts run one after another with no transaction around them. If the
                ' second or third one fails, the rows already written stay in the table.
                cmd1.ExecuteNonQuery()

                ' Row for set 2, built like cmd1 but from exSet2, exWeight2 and exReps2.
                cmd2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " _
                    & "Values (?,?,?,?,?,?)"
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

                cmd2.ExecuteNonQuery()

                ' Row for set 3. All three rows share one date, so autofill tells them apart only
                ' by their exercise_id order.
                cmd3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " _
                    & "Values (?,?,?,?,?,?)"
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

                cmd3.ExecuteNonQuery()


            Catch ex As SqlCeException
                ' On a database error the form keeps what was typed, savecounter is reset so the
                ' save key works again, and the handler exits. Finally still runs on Exit Sub and
                ' closes the connection.
                MsgBox("Your " & thisexercise & " sets could not be saved. " & ex.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                savecounter = 0
                Exit Sub
            Finally
                ' Closes the connection only if it is open, since the error may have come before
                ' con.Open ran.
                If con.State = ConnectionState.Open Then
                    con.Close()
                End If
            End Try

            ' Reached only after all three inserts succeed.
            result = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")

            ' Yes keeps the form open and empty for another three sets, with focus back on
            ' TextBox1.
            If result = MsgBoxResult.Yes Then
                'return back to entering sets for this session of the query in set form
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
                ' If CheckBox1 was checked, this raises CheckStateChanged. That handler's clearing
                ' branch returns checkboxcounter to 0, so the next check runs autofill again.
                CheckBox1.CheckState = CheckState.Unchecked
                TextBox1.Focus()
            End If

            ' No empties the form the same way and hides it rather than closing it, so this same
            ' instance can be shown again later.
            If result = MsgBoxResult.No Then
                'return to selecting next exercise type (excercise type picker)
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
            ' Allows the next save tap. On the No path this runs after the form is already hidden.
            savecounter = 0
        End If
    End Sub

    ''' <summary>
    ''' Check-state changes alternate between recall and clear by counting changes, not by reading
    ''' the state. The first change after a reset calls autofill; the next one clears all nine boxes
    ''' and returns focus to TextBox1.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged

        If checkboxcounter = 0 Then
            ' autofill opens its own connection, and it shows a message box when no rows are
            ' stored for this exercise.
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
            ' Back to 0 so the following change recalls again.
            checkboxcounter = 0
        End If


    End Sub
    ''' <summary>
    ''' Recalls rows for this exercise into the three sets. Rows come newest date first, then
    ''' newest row first, so the first three rows are the last save, its third set first; a row
    ''' of an earlier date ends the reading. The 0/0/0 rows stored for blank sets are read too.
    ''' </summary>
    Sub autofill()
        'this handles auto-fill functionality that allows prior historical input data to be reviewed by the user.
        'the latest data is displayed; the first three rows returned fill sets 3, 2 and 1.

        Dim cmds As SqlCeCommand
        Dim con As SqlCeConnection
        Dim rdr As SqlCeDataReader
        Dim setcounter As Integer = 1 'set the initial state of the counter to keep track of number of sets being written out

        ' Set here as well as in the save handler, so recall works even before any save has run.
        thisexercise = "Barbell Upright Rows"
        ' A set the loop below never reaches keeps 0 and is shown blank at the end. Example: with
        ' a single stored row only SET3 is filled, so only TextBox7b, TextBox8 and TextBox9 show
        ' numbers.
        SET1 = 0
        WEIGHT1 = 0
        REPS1 = 0
        SET2 = 0
        WEIGHT2 = 0
        REPS2 = 0
        SET3 = 0
        WEIGHT3 = 0
        REPS3 = 0
        ' The boxes are blanked, but their integer fields are left as they were; the save handler
        ' re-reads the boxes, so it is not affected.
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""

        con = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        con.Open()
        ' Rows are filtered by exercise only, not by user_name. Sorting by date and then by
        ' exercise_id, both descending, puts the latest day first, and within a day the highest
        ' exercise_id first.
        Dim query As String = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        query = query & "(" & "exercise = ?"
        query = query & ")  ORDER BY date DESC,exercise_id DESC"


        cmds = New SqlCeCommand(query, con)
        ' The single positional ? parameter carries thisexercise.
        cmds.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        cmds.Parameters("exercise").Value = thisexercise
        rdr = cmds.ExecuteReader()
        ' Taken from the first row read; each later row is compared with it.
        Dim lastDate As Date

        While rdr.Read()
            ' Rows after the third that share the same date match no branch below and only raise
            ' setcounter. Example: two saves today give six rows; rows 1 to 3 fill sets 3, 2 and
            ' 1, and rows 4 to 6 are passed over.
            If setcounter > 1 AndAlso CDate(rdr("date")) <> lastDate Then Exit While
            ' The third row read fills set 1. The mapping is reversed because rows arrive in
            ' descending exercise_id order.
            If setcounter = 3 Then
                SET1 = rdr("set_number")
                WEIGHT1 = rdr("weight")
                REPS1 = rdr("reps")
            ElseIf setcounter = 2 Then
                SET2 = rdr("set_number")
                WEIGHT2 = rdr("weight")
                REPS2 = rdr("reps")
            ElseIf setcounter = 1 Then
                ' Only the first row records lastDate.
                lastDate = CDate(rdr("date"))
                SET3 = rdr("set_number")
                WEIGHT3 = rdr("weight")
                REPS3 = rdr("reps")
            End If
            ' After the loop, setcounter is one more than the number of rows read.
            setcounter = setcounter + 1
        End While
        rdr.Close()
        con.Close()
        ' The message shows only when no row was read, and the boxes then stay blank.
        If setcounter = 1 Then
            MsgBox("Sorry, There are no entries to display for this exercise.", _
            MsgBoxStyle.OkOnly, "Workout Wizard")

        End If
        ' Each value is written to its box as text, and a value of 0 is then blanked; the
        ' comparison turns "0" back into a number. Example: REPS1 of 0, as stored for an empty
        ' box, leaves TextBox3 blank, while a set number of 3 shows "3".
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
        ' The second set goes back into the middle row of boxes, the same boxes the save handler
        ' read it from.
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
        ' The third set, taken from the first row read, fills the last row of boxes.
        TextBox7b.Text = SET3
        If TextBox7b.Text = 0 Then
            TextBox7b.Text = ""
        End If
        TextBox8.Text = WEIGHT3
        If TextBox8.Text = 0 Then
            TextBox8.Text = ""
        End If
        ' After this last check every box holds either a nonzero number or nothing, and the save
        ' handler would store a blank box as 0 again.
        TextBox9.Text = REPS3
        If TextBox9.Text = 0 Then
            TextBox9.Text = ""
        End If

    End Sub
End Class
