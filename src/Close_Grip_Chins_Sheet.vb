' Runs an entry sheet for one exercise. Picture boxes act as an on-screen keypad, and a SQL Server
' Compact database file stores the results. Digit keys append to whichever of the nine boxes has
' focus, a next key cycles focus through the boxes, and a clear key empties one box or, pressed
' twice in a row, all of them. The boxes form three rows of set number, weight and reps, and the
' save key writes those rows as three inserts into workout_ppc under today's date. Checking
' CheckBox1 loads the newest stored rows for the exercise into the boxes, and unchecking it
' empties them. The fields clrcounter, savecounter and checkboxcounter carry the state that links
' one click to the next.
Imports System.Data.SqlServerCe

Partial Public Class Close_Grip_Chins_Sheet
    ''' <summary>
    ''' Integer copies of the nine boxes' text, updated by the keypad, clear, save and checkbox
    ''' handlers (autofill sets only the Text properties). TextBox1 to TextBox3 are the first row's
    ''' set number, weight and reps, TextBox4b to TextBox6 the second row's, and TextBox7b to
    ''' TextBox9 the third row's, as the save handler maps them.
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
    ''' Is 1 only right after a clear press has emptied a focused box. Any digit press, or any box
    ''' gaining focus, sets it back to 0, so a clear press empties every box only when it directly
    ''' follows another clear press.
    ''' </summary>
    Private clrcounter As Integer = 0
    ''' <summary>
    ''' Is 1 while the save handler runs, and while it is 1 the handler returns at once. It goes
    ''' back to 0 after a caught database failure or at the end of a completed save.
    ''' </summary>
    Private savecounter As Integer = 0
    ''' <summary>
    ''' Written into every row the save handler inserts, together with workout_date and
    ''' thisexercise.
    ''' </summary>
    Private user_name As String
    Private workout_date As Date

    ''' <summary>
    ''' Exercise name used as the inserted exercise column and as the filter in autofill. Both
    ''' places assign the same literal, so rows saved here are the rows autofill finds.
    ''' </summary>
    Private thisexercise As String
    ''' <summary>
    ''' Row values passed to the three inserts. exSet1, exWeight1 and exReps1 come from TextBox1 to
    ''' TextBox3 and feed the first insert; the other two triples follow the same pattern.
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
    ''' Records which way CheckBox1 last toggled. At 0 the next state change runs autofill; at 1 it
    ''' clears the boxes. It flips on every CheckStateChanged event rather than being read from
    ''' Checked.
    ''' </summary>
    Dim checkboxcounter As Integer = 0
    ''' <summary>
    ''' SET1 to REPS3 hold the rows read by autofill, which sets them to 0 first.
    ''' </summary>
    Dim SET1, WEIGHT1, REPS1 As Integer
    Dim SET2, WEIGHT2, REPS2 As Integer
    Dim SET3, WEIGHT3, REPS3 As Integer

    ''' <summary>
    ''' Opens a fresh WorkoutWizard through the shared reference in formTracker. An existing
    ''' instance is closed first, so each click leaves the reference pointing at a newly created
    ''' form rather than reusing the old one.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        End If

        formTracker.frmWorkoutWizard.Show()
    End Sub


    ''' <summary>
    ''' Puts the cursor in the first row's set-number box, so keypad presses land there before the
    ''' user picks a box.
    ''' </summary>
    Private Sub Close_Grip_Chins_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Focus()
    End Sub
    ''' <summary>
    ''' Keypad digit 1: appends "1" to the focused box and refreshes that box's Integer copy. Every
    ''' digit handler below follows the same rule: if the appended text, taken as a number, exceeds
    ''' 10000, the box restarts with the pressed digit alone. For example, "1000" becomes "10001",
    ''' which is above 10000, so the box becomes "1"; an empty box simply becomes "1".
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' A digit press cancels a pending double clear, so the next clear press empties only the
        ' focused box.
        clrcounter = 0

        ' Each box is tested in turn, but only the box holding focus matches, so one press changes
        ' one box.
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "1"
            ' The String is compared with 10000 through an implicit numeric conversion, so the cap
            ' works on value. "10000" is kept because it is not greater, and any larger result
            ' resets the box.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If
            ' Reads the text back after any reset, so the stored Integer matches what the box
            ' shows.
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
    ''' Keypad digit 2, with the same append-and-cap rule as digit 1. For instance, "500" becomes
    ''' "5002" and stays, while "5000" would become "50002" and drop back to "2".
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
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
    ''' Keypad digit 3. Starting from an empty box, pressing 1, 3 and 3 builds "1", "13" and then
    ''' "133", and each press updates the box's Integer field to 1, 13 and 133.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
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
    ''' Keypad digit 4. The cap tests the whole appended text, so "100" becomes "1004" and is kept,
    ''' while "1000" becomes "10004" and resets the box to "4".
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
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
    ''' Keypad digit 5. In TextBox5 it edits the second row's weight, which the save handler passes
    ''' to the second insert as exWeight2.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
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
    ''' Keypad digit 6. A press while no box has focus matches none of the branches and changes
    ''' nothing except resetting clrcounter.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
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
    ''' Keypad digit 7. In TextBox7b it edits the third row's set number, which is saved as exSet3
    ''' by the third insert.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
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
    ''' Keypad digit 8. The existing text is not normalised before appending, so a 0 press on an
    ''' empty box followed by 8 gives "08", which CInt stores as 8.
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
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
    ''' Keypad digit 9. The largest overflow from a kept value is "9999" followed by 9: "99999"
    ''' exceeds 10000, so the box keeps just "9".
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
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
    ''' Keypad digit 0. Appending 0 multiplies the value by ten, so this key reaches the cap most
    ''' easily: "1000" becomes "10000" and is kept as the largest accepted value, while "10000"
    ''' becomes "100000" and the box falls back to "0", stored as 0.
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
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
    ''' Clear key. A first press empties the focused box, zeroes its copy and sets clrcounter to 1.
    ''' A second press, with no digit press or focus change in between, finds clrcounter at 1 and
    ''' empties all nine boxes before the per-box checks run.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox12.Click

        ' Tested before the per-box checks, so the double press is detected from the state the
        ' previous press left, not the state this press is about to set.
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
            ' When TextBox1 takes focus here, the TextBox1 check below finds it focused and sets
            ' clrcounter back to 1, so a further clear press again empties every box.
            TextBox1.Focus()
        End If


        ' Only the focused box is emptied, and setting clrcounter to 1 arms the clear-all for the
        ' next press.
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
    ''' Moving into any box cancels an armed clear-all. A clear press in one box, then a move to
    ''' another box and a second clear press, empties only the second box. The eight handlers below
    ''' do the same for their boxes.
    ''' </summary>
    Private Sub TextBox1_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        clrcounter = 0
    End Sub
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
    ''' Next key: moves focus one box forward in the order 1, 2, 3, 4b, 5, 6, 7b, 8, 9, wrapping
    ''' from TextBox9 back to TextBox1.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' NextBox limits each press to one move. Without it, once TextBox1 passed focus to
        ' TextBox2, the next check would find TextBox2 focused and move on again, cascading
        ' through every box and ending back at TextBox1.
        Dim NextBox As Integer = 0
        If TextBox1.Focused = True And NextBox = 0 Then
            TextBox2.Focus()
            NextBox = 1
        End If
        If TextBox2.Focused = True And NextBox = 0 Then
            TextBox3.Focus()
            NextBox = 1
        End If
        If TextBox3.Focused = True And NextBox = 0 Then
            TextBox4b.Focus()
            NextBox = 1
        End If
        If TextBox4b.Focused = True And NextBox = 0 Then
            TextBox5.Focus()
            NextBox = 1
        End If
        If TextBox5.Focused = True And NextBox = 0 Then
            TextBox6.Focus()
            NextBox = 1
        End If
        If TextBox6.Focused = True And NextBox = 0 Then
            TextBox7b.Focus()
            NextBox = 1
        End If
        If TextBox7b.Focused = True And NextBox = 0 Then
            TextBox8.Focus()
            NextBox = 1
        End If
        If TextBox8.Focused = True And NextBox = 0 Then
            TextBox9.Focus()
            NextBox = 1
        End If
        ' TextBox9 wraps to TextBox1. With no box focused, no branch runs and focus stays where it
        ' was.
        If TextBox9.Focused = True And NextBox = 0 Then
            TextBox1.Focus()
            NextBox = 1
        End If
    End Sub

    ''' <summary>
    ''' Save key: turns the nine boxes into three rows and inserts them into workout_ppc. It then
    ''' asks whether more sets follow and either resets the sheet for new entry or clears and hides
    ''' it.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        ' Re-entry guard: only a call that finds savecounter at 0 proceeds.
        If savecounter = 0 Then
            savecounter = 1
        Else
            Exit Sub
        End If
        ' Blank boxes become "0" so that CInt below gets a number. A blank row is therefore still
        ' inserted, with set number, weight and reps all 0, so every save writes exactly three
        ' rows.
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

        ' Reparses every box rather than using the Integer copies, because autofill writes only
        ' the Text properties and the copies can be stale at this point.
        textbox1Value = CInt(TextBox1.Text)
        textbox2Value = CInt(TextBox2.Text)
        textbox3Value = CInt(TextBox3.Text)
        textbox4bValue = CInt(TextBox4b.Text)
        textbox5Value = CInt(TextBox5.Text)
        textbox6Value = CInt(TextBox6.Text)
        textbox7bValue = CInt(TextBox7b.Text)
        textbox8Value = CInt(TextBox8.Text)
        textbox9Value = CInt(TextBox9.Text)
        ' Rows are taken in box order: each run of three boxes is one row of set number, weight
        ' and reps.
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

        ' DateTime.Today carries no time of day, so every save made on one day stores the same
        ' date value. This is what lets autofill group that day's rows by equality.
        workout_date = DateTime.Today
        user_name = "xxx"
        thisexercise = "Close-Grip Chins"

        Dim dbConnection As SqlCeConnection = Nothing
        Dim dbCommand, dbCommand2, dbCommand3 As SqlCeCommand
        Dim rowsAffected As Int32
        Try
            ' The same file path is opened in autofill, so saving and loading use one database.
            dbConnection = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
            '       insert set1
            dbCommand = dbConnection.CreateCommand
            ' Three separate commands are created, each holding its own parameter set for one row.
            dbCommand2 = dbConnection.CreateCommand
            dbCommand3 = dbConnection.CreateCommand


            ' The ? markers are matched by position, so the six parameters must be added in the
            ' same order as the column list.
            dbCommand.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
            dbCommand.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
            dbCommand.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
            dbCommand.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
            dbCommand.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
            dbCommand.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
            dbCommand.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
            dbCommand.Parameters("user_name").Value = user_name
            dbCommand.Parameters("date").Value = workout_date
            dbCommand.Parameters("exercise").Value = thisexercise
            dbCommand.Parameters("set_number").Value = exSet1
            dbCommand.Parameters("weight").Value = exWeight1
            dbCommand.Parameters("reps").Value = exReps1
            ' The connection opens just before the first insert and stays open for the second and
            ' third commands, which reuse it. The Finally block closes it.
            dbConnection.Open()
            ' The three inserts run as separate statements with no transaction, so if a later one
            ' fails, rows already inserted stay in the table.
            rowsAffected = dbCommand.ExecuteNonQuery()

            '   insert set2
            dbCommand2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
            dbCommand2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
            dbCommand2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
            dbCommand2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
            dbCommand2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
            dbCommand2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
            dbCommand2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
            dbCommand2.Parameters("user_name").Value = user_name
            dbCommand2.Parameters("date").Value = workout_date
            dbCommand2.Parameters("exercise").Value = thisexercise
            ' The second insert has the same shape as the first, filled with the second row's
            ' values.
            dbCommand2.Parameters("set_number").Value = exSet2
            dbCommand2.Parameters("weight").Value = exWeight2
            dbCommand2.Parameters("reps").Value = exReps2
            rowsAffected = dbCommand2.ExecuteNonQuery()

            ' insert set3
            dbCommand3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
            dbCommand3.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
            dbCommand3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
            dbCommand3.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
            dbCommand3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
            dbCommand3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
            dbCommand3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
            dbCommand3.Parameters("user_name").Value = user_name
            dbCommand3.Parameters("date").Value = workout_date
            dbCommand3.Parameters("exercise").Value = thisexercise
            ' The third insert writes the third row, which autofill's ordering reads back first
            ' for this date.
            dbCommand3.Parameters("set_number").Value = exSet3
            dbCommand3.Parameters("weight").Value = exWeight3
            dbCommand3.Parameters("reps").Value = exReps3
            rowsAffected = dbCommand3.ExecuteNonQuery()


        Catch ex As SqlCeException
            ' Only SqlCeException is caught here. Resetting savecounter lets the user press save
            ' again after the message.
            MsgBox("Your " & thisexercise & " sets could not be saved. " & ex.Message, , "Workout Wizard")
            savecounter = 0
            Exit Sub
        Finally
            ' Runs after success and after the caught failure alike, and closes the connection
            ' only if Open was reached.
            If dbConnection.State = ConnectionState.Open Then
                dbConnection.Close()
            End If
        End Try

        ' Reached only after all three inserts succeed. MsgBox blocks until the user answers Yes
        ' or No.
        Dim sets As MsgBoxResult = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")
        If sets = MsgBoxResult.Yes Then
            ' Both answers clear the sheet the same way; they differ only in whether the form
            ' stays open for more sets or is hidden.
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
            ' Unchecking CheckBox1 raises CheckStateChanged only if it was checked. In that case
            ' checkboxcounter is 1, so that handler takes its clearing branch and resets the
            ' counter to 0, ready to autofill on the next check.
            CheckBox1.Checked = False
            TextBox1.Focus()

        End If
        If sets = MsgBoxResult.No Then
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
            CheckBox1.Checked = False
            ' Hide rather than Close keeps this instance and its fields, so showing the form again
            ' resumes with the counters as left here.
            Me.Hide()

        End If


        ' Reached after either answer, reopening the guard for the next save.
        savecounter = 0
    End Sub

    ''' <summary>
    ''' Chooses by checkboxcounter instead of reading Checked. The first state change runs autofill
    ''' and sets the counter to 1; the next clears all boxes and sets it back to 0. Checking and
    ''' unchecking therefore alternate fill and clear as long as every state change passes through
    ''' this handler.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        If checkboxcounter = 0 Then
            ' autofill has no Try block, so if it throws, the increment below is skipped and
            ' checkboxcounter stays 0.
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
            ' Clearing leaves the Integer copies at 0 and the cursor in the first box, as on a
            ' fresh sheet.
            TextBox1.Focus()
            checkboxcounter = 0
        End If
    End Sub

    ''' <summary>
    ''' Fills the sheet from the newest stored date for this exercise. The query matches on exercise
    ''' only, so rows under any user_name are included.
    ''' </summary>
    Sub autofill()

        ' Holds the number of rows read plus one. It starts at 1 before any row, picks which slot
        ' each row fills, and if it is still 1 after the loop, no row came back.
        Dim rdrColumnCount As Integer = 1

        thisexercise = "Close-Grip Chins"
        ' Zeroing first means any slot no row reaches stays 0, which is then shown as a blank box.
        SET1 = 0
        WEIGHT1 = 0
        REPS1 = 0
        SET2 = 0
        WEIGHT2 = 0
        REPS2 = 0
        SET3 = 0
        WEIGHT3 = 0
        REPS3 = 0

        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""

        Dim strCommand As String
        ' Opened with no Try or Using; the reader and the connection are both closed after the
        ' loop.
        Dim dbConnection As SqlCeConnection = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        Dim dbCommand As SqlCeCommand
        dbConnection.Open()

        ' Sorting newest date first and then by exercise_id descending puts the last save's rows
        ' first, its third row first. The 0, 0, 0 rows stored for blank rows are read too.
        strCommand = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "

        ' The exercise name is bound to this single ? marker through the parameter added below.
        strCommand = strCommand & "(exercise = ?"

        strCommand = strCommand & ")  ORDER BY date DESC,exercise_id DESC"


        dbCommand = New SqlCeCommand(strCommand, dbConnection)
        dbCommand.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        dbCommand.Parameters("exercise").Value = thisexercise

        ' Rows arrive in the ORDER BY sequence, newest date first.
        Dim dbDataReader As SqlCeDataReader = dbCommand.ExecuteReader

        ' Only the first three rows of the newest date are used, and later rows of that date are
        ' read and ignored. If it has fewer than three rows, the remaining slots stay empty, since
        ' a row of an earlier date ends the loop.
        Dim lastDate As Date
        Do While dbDataReader.Read

            ' Stops at the first row whose date differs from the newest one. The first row has
            ' nothing to compare with, so lastDate is set in the rdrColumnCount = 1 branch before
            ' any comparison runs.
            If rdrColumnCount > 1 AndAlso CDate(dbDataReader("date")) <> lastDate Then Exit Do
            ' Worked example: if the newest day holds two saves with exercise_id 10 to 15, rows
            ' come back as 15, 14, 13, 12, 11, 10. Rows 15, 14 and 13 fill the third, second and
            ' first slots; rows 12 to 10 pass the date check, match no branch and are skipped.
            If rdrColumnCount = 3 Then

                SET1 = dbDataReader("set_number")
                WEIGHT1 = dbDataReader("weight")
                REPS1 = dbDataReader("reps")

            ElseIf rdrColumnCount = 2 Then

                SET2 = dbDataReader("set_number")
                WEIGHT2 = dbDataReader("weight")
                REPS2 = dbDataReader("reps")

            ElseIf rdrColumnCount = 1 Then
                ' The first row fixes the newest date, and each later row is compared with it.
                lastDate = CDate(dbDataReader("date"))

                SET3 = dbDataReader("set_number")
                WEIGHT3 = dbDataReader("weight")
                REPS3 = dbDataReader("reps")


            End If

            ' Incremented for every row, including skipped ones, so it identifies a slot only for
            ' the first three rows.
            rdrColumnCount = rdrColumnCount + 1
        Loop


        dbDataReader.Close()
        dbConnection.Close()

        ' No row read is taken to mean nothing was found.
        If rdrColumnCount = 1 Then
            MsgBox("Sorry, There are no entries to display for this exercise.", , "Workout Wizard")
        End If

        ' Each Integer is written as text and then compared with 0 numerically, so a stored 0
        ' shows as a blank box. Rows saved from blank boxes (0, 0, 0) therefore come back blank,
        ' as do slots no row reached, including every slot when nothing was found.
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

        ' The second row read goes to TextBox4b to TextBox6, the middle row of the sheet.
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

        ' The first row read, the newest one by the query's ordering, fills the third row of
        ' boxes.
        TextBox7b.Text = SET3
        If TextBox7b.Text = 0 Then
            TextBox7b.Text = ""
        End If

        TextBox8.Text = WEIGHT3
        If TextBox8.Text = 0 Then
            TextBox8.Text = ""
        End If

        TextBox9.Text = REPS3
        If TextBox9.Text = 0 Then
            TextBox9.Text = ""
        End If


    End Sub

End Class
