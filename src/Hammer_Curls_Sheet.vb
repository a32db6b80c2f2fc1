''' <summary>
''' Records three lines of set number, weight and reps for one fixed exercise and stores them in a
''' SQL Server CE database, one row per line. Nine text boxes, three per line, are filled through
''' picture boxes that act as a keypad: digit keys append to whichever box has focus, a forward key
''' moves focus round the boxes in a fixed order, and a clear key empties one box or, on a second
''' press, all nine. The save key copies the box texts into fields, inserts the three rows and then
''' either resets the form for more sets or hides it. Changing the check box the first time calls
''' autofill, which loads the newest date's rows for the exercise back into the boxes, and the next
''' change clears them again. Three counter fields, clrcounter, savecounter and checkboxcounter,
''' carry state from one handler to the next.
''' </summary>
Public Class Hammer_Curls_Sheet

    ''' <summary>
    ''' Numeric copies of the nine boxes, set by every handler that changes a box, with 0 also
    ''' standing for an empty box. Boxes 1, 2 and 3 are set, weight and reps of the first line, 4b,
    ''' 5 and 6 of the second, and 7b, 8 and 9 of the third, as the save handler maps them.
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
    ''' Is 1 only right after a clear press emptied the focused box; a second clear press while it
    ''' is still 1 empties all nine boxes. Digit keys and any box gaining focus set it back to 0.
    ''' </summary>
    Private clrcounter As Integer = 0
    ''' <summary>
    ''' Is 1 while a save is in progress, so any further save click handled before it drops back to
    ''' 0 does nothing.
    ''' </summary>
    Private savecounter As Integer = 0
    ''' <summary>
    ''' Values written with each row: the save handler sets the user name and exercise (autofill
    ''' also sets the exercise), and the date is the day of the save.
    ''' </summary>
    Private user_name As String
    Private workout_date As Date
    Private thisexercise As String
    ''' <summary>
    ''' What the save handler inserts, one row per line: exSet1, exWeight1 and exReps1 form the
    ''' first row, and so on for rows two and three.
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
    ''' Is 0 when the next change of CheckBox1 should autofill and 1 when it should clear the boxes.
    ''' It flips on every change rather than following the box's actual state, so it stays right
    ''' only while every change of the box runs the handler once.
    ''' </summary>
    Private checkboxcounter As Integer = 0
    ''' <summary>
    ''' Lines of the last save read by autofill. A 0 stands for no value and shows as an empty box.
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
    ''' Entry point: runs the message loop with a new instance of this form as the main form, so the
    ''' loop ends when that form closes.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New Hammer_Curls_Sheet)
    End Sub

    ''' <summary>
    ''' Opens the workout wizard form, always as a fresh instance held in
    ''' formTracker.frmWorkoutWizard.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles MenuItem1.Click
        If formTracker.frmWorkoutWizard Is Nothing Then
            ' Lets the user close the Child form and 
            ' reopen it without errors.
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else
            ' Closing the old instance before replacing the reference keeps a second wizard window
            ' from staying open with nothing left pointing at it.
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If

        ' Display the new form.
        formTracker.frmWorkoutWizard.Show()

    End Sub
    ''' <summary>
    ''' Puts focus on the first set box so keypad presses have a target from the start; every keypad
    ''' handler acts only on the focused box.
    ''' </summary>
    Private Sub Hammer_Curls_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Focus()

    End Sub

    ''' <summary>
    ''' Keypad key 1: appends the digit to whichever of the nine boxes is focused and updates that
    ''' box's numeric copy. If no box has focus, nothing changes except the reset of clrcounter.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

        ' A digit press ends any pending double clear, so a later clear press empties only one
        ' box.
        clrcounter = 0
        ' The digit is appended as text, then the box is compared with 10000 as a number; past
        ' that it restarts at the digit alone. Example: "1000" plus "1" is "10001", over 10000, so
        ' the box becomes "1"; "999" plus "1" is "9991" and stays. The box must hold digits only
        ' for that comparison and for the conversion below to work.
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "1"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If
            ' Converts the box text to Integer; after the check above the value is at most 10000.
            textbox1Value = TextBox1.Text
        End If
        ' The same steps repeat for each of the other boxes; only one control has focus at a time,
        ' so at most one block runs per click.
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "1"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "1"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "1"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "1"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "1"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "1"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "1"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "1"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "1"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "1"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "1"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "1"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "1"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "1"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "1"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "1"
            End If
            textbox9Value = TextBox9.Text
        End If

    End Sub

    ''' <summary>
    ''' Keypad key 2, the same steps as key 1 with the digit 2. Example: "5000" plus "2" is "50002",
    ''' over 10000, so the box restarts at "2".
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click

        ' Ends any pending double clear, as on every digit key.
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "2"
            ' Example in TextBox1: "10" becomes "102", not over 10000, so it stays and
            ' textbox1Value becomes 102.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "2"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "2"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "2"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "2"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "2"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "2"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "2"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "2"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "2"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "2"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "2"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "2"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "2"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "2"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "2"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "2"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "2"
            End If
            textbox9Value = TextBox9.Text
        End If

    End Sub

    ''' <summary>
    ''' Keypad key 3, the same steps with the digit 3. Example: "3333" plus "3" is "33333", over
    ''' 10000, so the box restarts at "3".
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click

        ' Ends any pending double clear.
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "3"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "3"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "3"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "3"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "3"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "3"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "3"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "3"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "3"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "3"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "3"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "3"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "3"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "3"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "3"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "3"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "3"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "3"
            End If
            textbox9Value = TextBox9.Text
        End If


    End Sub

    ''' <summary>
    ''' Keypad key 4, the same steps with the digit 4. Example: "1000" plus "4" is "10004", just
    ''' over 10000, so the box restarts at "4".
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click

        ' Ends any pending double clear.
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "4"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "4"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "4"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "4"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "4"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "4"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "4"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "4"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "4"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "4"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "4"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "4"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "4"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "4"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "4"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "4"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "4"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "4"
            End If
            textbox9Value = TextBox9.Text
        End If

    End Sub

    ''' <summary>
    ''' Keypad key 5, the same steps with the digit 5. Example: "0" plus "5" is "05", which compares
    ''' and converts as 5, so the copy holds 5 while the box still shows the leading zero.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click

        ' Ends any pending double clear.
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "5"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "5"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "5"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "5"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "5"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "5"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "5"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "5"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "5"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "5"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "5"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "5"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "5"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "5"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "5"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "5"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "5"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "5"
            End If
            textbox9Value = TextBox9.Text
        End If

    End Sub

    ''' <summary>
    ''' Keypad key 6, the same steps with the digit 6. Example: "999" plus "6" is "9996", under
    ''' 10000, so it stays.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click

        ' Ends any pending double clear.
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "6"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "6"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "6"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "6"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "6"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "6"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "6"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "6"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "6"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "6"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "6"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "6"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "6"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "6"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "6"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "6"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "6"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "6"
            End If
            textbox9Value = TextBox9.Text
        End If


    End Sub

    ''' <summary>
    ''' Keypad key 7, the same steps with the digit 7. Example: "7000" plus "7" is "70007", over
    ''' 10000, so the box restarts at "7".
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click

        ' Ends any pending double clear.
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "7"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "7"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "7"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "7"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "7"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "7"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "7"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "7"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "7"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "7"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "7"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "7"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "7"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "7"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "7"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "7"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "7"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "7"
            End If
            textbox9Value = TextBox9.Text
        End If


    End Sub

    ''' <summary>
    ''' Keypad key 8, the same steps with the digit 8. Example: an empty box plus "8" is "8", so the
    ''' copy becomes 8.
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click

        ' Ends any pending double clear.
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "8"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "8"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "8"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "8"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "8"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "8"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "8"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "8"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "8"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "8"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "8"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "8"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "8"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "8"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "8"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "8"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "8"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "8"
            End If
            textbox9Value = TextBox9.Text
        End If


    End Sub

    ''' <summary>
    ''' Keypad key 9, the same steps with the digit 9. Example: "1000" plus "9" is "10009", over
    ''' 10000, so the box restarts at "9"; 10000 is the largest value the keypad can leave in a box.
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click

        ' Ends any pending double clear.
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "9"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "9"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "9"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "9"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "9"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "9"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "9"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "9"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "9"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "9"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "9"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "9"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "9"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "9"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "9"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "9"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "9"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "9"
            End If
            textbox9Value = TextBox9.Text
        End If

    End Sub

    ''' <summary>
    ''' Keypad key 0, the same steps with the digit 0. Example: "1000" plus "0" is "10000", not
    ''' greater than 10000, so it stays; "10000" plus "0" is "100000", so the box restarts at "0".
    ''' An empty box becomes "0".
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click

        ' Ends any pending double clear.
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "0"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "0"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "0"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "0"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "0"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "0"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "0"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "0"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "0"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "0"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "0"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "0"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "0"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "0"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "0"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "0"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "0"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "0"
            End If
            textbox9Value = TextBox9.Text
        End If


    End Sub

    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click

        ' This is the CLEAR BUTTON!
        If clrcounter = 1 Then
            ' Reached only on a second clear press in a row: every box and its numeric copy are
            ' reset.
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
            ' Focus returns to the first box. The focused-box checks below still run after this,
            ' so whichever box now has focus is emptied again and clrcounter goes back to 1; a
            ' further press then clears all boxes again.
            TextBox1.Focus()
        End If

        ' First press: only the focused box is emptied, and clrcounter is set so that the next
        ' press clears everything.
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
    ''' Moving to any box cancels a pending double clear, so a clear press in the new box empties
    ''' only that box.
    ''' </summary>
    Private Sub TextBox1_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        ' This makes sure that if a textbox is selected, you can delete.
        clrcounter = 0
    End Sub

    Private Sub TextBox2_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus
        ' This makes sure that if a textbox is selected, you can delete.
        clrcounter = 0
    End Sub

    Private Sub TextBox3_focued(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.GotFocus
        ' This makes sure that if a textbox is selected, you can delete.
        clrcounter = 0
    End Sub

    Private Sub TextBox4b_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4b.GotFocus
        ' This makes sure that if a textbox is selected, you can delete.
        clrcounter = 0
    End Sub

    Private Sub TextBox5_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.GotFocus
        ' This makes sure that if a textbox is selected, you can delete.
        clrcounter = 0
    End Sub

    Private Sub TextBox6_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox6.GotFocus
        ' This makes sure that if a textbox is selected, you can delete.
        clrcounter = 0
    End Sub

    Private Sub TextBox7b_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox7b.GotFocus
        ' This makes sure that if a textbox is selected, you can delete.
        clrcounter = 0
    End Sub

    Private Sub TextBox8_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox8.GotFocus
        ' This makes sure that if a textbox is selected, you can delete.
        clrcounter = 0
    End Sub

    Private Sub TextBox9_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox9.GotFocus
        ' This makes sure that if a textbox is selected, you can delete.
        clrcounter = 0
    End Sub

    ''' <summary>
    ''' Forward key: moves focus one step along 1, 2, 3, 4b, 5, 6, 7b, 8, 9 and back to 1.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' This is the FORWARD icon
        Dim loopexiter As Integer = 0
        ' loopexiter stops the checks after the first move: without it, focusing TextBox2 from
        ' TextBox1 would make the next check true and move on again, so one click would walk all
        ' the way round. Example: with focus in TextBox5, focus moves to TextBox6 and the later
        ' checks are skipped.
        If TextBox1.Focused = True And loopexiter = 0 Then
            TextBox2.Focus()
            loopexiter = 1
        End If
        If TextBox2.Focused = True And loopexiter = 0 Then
            TextBox3.Focus()
            loopexiter = 1
        End If
        If TextBox3.Focused = True And loopexiter = 0 Then
            TextBox4b.Focus()
            loopexiter = 1
        End If
        If TextBox4b.Focused = True And loopexiter = 0 Then
            TextBox5.Focus()
            loopexiter = 1
        End If
        If TextBox5.Focused = True And loopexiter = 0 Then
            TextBox6.Focus()
            loopexiter = 1
        End If
        If TextBox6.Focused = True And loopexiter = 0 Then
            TextBox7b.Focus()
            loopexiter = 1
        End If
        If TextBox7b.Focused = True And loopexiter = 0 Then
            TextBox8.Focus()
            loopexiter = 1
        End If
        If TextBox8.Focused = True And loopexiter = 0 Then
            TextBox9.Focus()
            loopexiter = 1
        End If
        ' The last box wraps round to the first; if no box has focus, the click does nothing.
        If TextBox9.Focused = True And loopexiter = 0 Then
            TextBox1.Focus()
            loopexiter = 1
        End If
    End Sub

    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        ' The flag is set before anything else and cleared only after the dialog has been
        ' answered, or after a failed save has been reported.
        If savecounter = 0 Then
            ' Any save click handled while this is 1 falls past the outer If and does nothing.
            savecounter = 1
            ' This is the SAVE BUTTON!
            If TextBox1.Text = "" Then
                ' An empty box is saved as 0 and now shows "0", so every box converts to Integer
                ' below; autofill later shows a stored 0 as an empty box again.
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

            ' Each box text is converted to Integer here, which needs the digits-only text the
            ' keypad leaves.
            textbox1Value = TextBox1.Text
            textbox2Value = TextBox2.Text
            textbox3Value = TextBox3.Text
            textbox4bValue = TextBox4b.Text
            textbox5Value = TextBox5.Text
            textbox6Value = TextBox6.Text
            textbox7bValue = TextBox7b.Text
            textbox8Value = TextBox8.Text
            textbox9Value = TextBox9.Text

            ' Box-to-row mapping: boxes 1, 2 and 3 go to the first row, 4b, 5 and 6 to the second,
            ' and 7b, 8 and 9 to the third, each as set number, weight and reps. Example: boxes
            ' showing 1, 40 and 12 give the row set_number 1, weight 40, reps 12.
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
            ' Date.Today has no time part, so every save made on one day carries the same date.
            ' Autofill sorts on this column, then on exercise_id, so a day's last save is first.
            workout_date = Date.Today
            ' Holds the answer to the question asked after a successful save.
            Dim response As MsgBoxResult
            ' Every row is written with this fixed user name; autofill filters on the exercise
            ' only, never on the user name.
            user_name = "xxx"
            ' Must match the exercise text that autofill searches for, or the saved rows will not
            ' be found again.
            thisexercise = "Hammer Curls"
            ' Declared outside the Try so that Finally can reach it to close the connection.
            Dim sqlConn As SqlServerCe.SqlCeConnection = Nothing

            Try
                ' The database is a SQL Server CE file on the device; autofill opens the same
                ' file.
                sqlConn = New SqlServerCe.SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")

                ' Three commands on one connection, one per row, each with its own parameter set.
                Dim workoutCmd As SqlServerCe.SqlCeCommand = sqlConn.CreateCommand
                Dim workoutCmd2 As SqlServerCe.SqlCeCommand = sqlConn.CreateCommand
                Dim workoutCmd3 As SqlServerCe.SqlCeCommand = sqlConn.CreateCommand

                '// Add the record.
                workoutCmd.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " _
                    & "Values (?,?,?,?,?,?)"
                ' The ? markers are positional, so parameters must be added in the same order as
                ' the Values list; the names only serve to look them up below.
                workoutCmd.Parameters.Add(New SqlServerCe.SqlCeParameter( _
                    "user_name", SqlDbType.NChar, 30))
                workoutCmd.Parameters.Add(New SqlServerCe.SqlCeParameter( _
                    "date", SqlDbType.DateTime))
                workoutCmd.Parameters.Add(New SqlServerCe.SqlCeParameter( _
                    "exercise", SqlDbType.NChar, 35))
                workoutCmd.Parameters.Add(New SqlServerCe.SqlCeParameter( _
                    "set_number", SqlDbType.Int))
                workoutCmd.Parameters.Add(New SqlServerCe.SqlCeParameter( _
                    "weight", SqlDbType.Int))
                workoutCmd.Parameters.Add(New SqlServerCe.SqlCeParameter( _
                    "reps", SqlDbType.Int))
                ' Only the set number, weight and reps differ between the three commands; user,
                ' date and exercise are the same on each row.
                workoutCmd.Parameters("user_name").Value = user_name
                workoutCmd.Parameters("date").Value = workout_date
                workoutCmd.Parameters("exercise").Value = thisexercise
                workoutCmd.Parameters("set_number").Value = exSet1
                workoutCmd.Parameters("weight").Value = exWeight1
                workoutCmd.Parameters("reps").Value = exReps1
                ' The connection opens only once all of the first command's parameters are set,
                ' and it stays open for all three inserts.
                sqlConn.Open()
                ' Each insert runs on its own with no transaction, so if the second or third
                ' fails, the rows already written stay in the table.
                workoutCmd.ExecuteNonQuery()

                ' Second row, with the second line's values, the same statement and the same
                ' parameter order.
                workoutCmd2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " _
                    & "Values (?,?,?,?,?,?)"
                workoutCmd2.Parameters.Add(New SqlServerCe.SqlCeParameter( _
                    "user_name", SqlDbType.NChar, 30))
                workoutCmd2.Parameters.Add(New SqlServerCe.SqlCeParameter( _
                    "date", SqlDbType.DateTime))
                workoutCmd2.Parameters.Add(New SqlServerCe.SqlCeParameter( _
                    "exercise", SqlDbType.NChar, 35))
                workoutCmd2.Parameters.Add(New SqlServerCe.SqlCeParameter( _
                    "set_number", SqlDbType.Int))
                workoutCmd2.Parameters.Add(New SqlServerCe.SqlCeParameter( _
                    "weight", SqlDbType.Int))
                workoutCmd2.Parameters.Add(New SqlServerCe.SqlCeParameter( _
                    "reps", SqlDbType.Int))
                workoutCmd2.Parameters("user_name").Value = user_name
                workoutCmd2.Parameters("date").Value = workout_date
                workoutCmd2.Parameters("exercise").Value = thisexercise
                workoutCmd2.Parameters("set_number").Value = exSet2
                workoutCmd2.Parameters("weight").Value = exWeight2
                workoutCmd2.Parameters("reps").Value = exReps2
                workoutCmd2.ExecuteNonQuery()

                ' Third row, inserted last; autofill reads it first because it orders the newest
                ' rows first.
                workoutCmd3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " _
                    & "Values (?,?,?,?,?,?)"
                workoutCmd3.Parameters.Add(New SqlServerCe.SqlCeParameter( _
                    "user_name", SqlDbType.NChar, 30))
                workoutCmd3.Parameters.Add(New SqlServerCe.SqlCeParameter( _
                    "date", SqlDbType.DateTime))
                workoutCmd3.Parameters.Add(New SqlServerCe.SqlCeParameter( _
                    "exercise", SqlDbType.NChar, 35))
                workoutCmd3.Parameters.Add(New SqlServerCe.SqlCeParameter( _
                    "set_number", SqlDbType.Int))
                workoutCmd3.Parameters.Add(New SqlServerCe.SqlCeParameter( _
                    "weight", SqlDbType.Int))
                workoutCmd3.Parameters.Add(New SqlServerCe.SqlCeParameter( _
                    "reps", SqlDbType.Int))
                workoutCmd3.Parameters("user_name").Value = user_name
                workoutCmd3.Parameters("date").Value = workout_date
                workoutCmd3.Parameters("exercise").Value = thisexercise
                workoutCmd3.Parameters("set_number").Value = exSet3
                workoutCmd3.Parameters("weight").Value = exWeight3
                workoutCmd3.Parameters("reps").Value = exReps3
                workoutCmd3.ExecuteNonQuery()

            Catch exp As SqlServerCe.SqlCeException
                ' The boxes keep their values so the sets can be saved again.
                MsgBox("Your " & thisexercise & " sets could not be saved. " & exp.Message, , "Workout Wizard")
                ' Needed because Exit Sub skips the reset at the end of the handler; without it
                ' every later save click would be ignored.
                savecounter = 0
                Exit Sub
            Finally
                ' Runs both on success and on a caught failure, before Exit Sub leaves the
                ' handler, so the connection is closed in both cases.
                If sqlConn.State = ConnectionState.Open Then
                    sqlConn.Close()
                End If
            End Try

            ' Asked only after all three inserts have succeeded.
            response = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")
            ' Yes: empties the boxes for another round of sets and leaves the form open.
            If response = vbYes Then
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
                ' If CheckBox1 was checked, unchecking it runs CheckBox1_CheckStateChanged, which
                ' clears the boxes again and sets checkboxcounter back to 0, so the next check
                ' autofills. If it was already unchecked, no event fires and the counter stays 0.
                CheckBox1.CheckState = CheckState.Unchecked
                ' Back to the first set box for keypad entry.
                TextBox1.Focus()

            End If
            ' No: the same reset, then the form is hidden rather than closed, so this instance and
            ' its fields remain.
            If response = vbNo Then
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

            ' Reached after either answer, so the form accepts saves again.
            savecounter = 0
        End If
    End Sub

    ''' <summary>
    ''' Runs on every change of CheckBox1, whether made by the user or by code such as the save
    ''' handler; which branch runs depends only on checkboxcounter.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        If checkboxcounter = 0 Then
            ' First change: fills the boxes from the latest saved rows. autofill does not update
            ' textbox1Value and the other copies, but the save handler reads the box texts afresh,
            ' so saving right after autofill still writes what is shown.
            autofill()
            checkboxcounter = checkboxcounter + 1

        Else
            ' Second change: empties every box and its copy and returns focus to the first box,
            ' whatever the check box now shows.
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
            ' Back to 0 so the next change autofills again.
            checkboxcounter = 0
        End If
    End Sub

    ''' <summary>
    ''' Loads up to three rows for this exercise, from the newest date, into the nine boxes.
    ''' </summary>
    Public Sub autofill()
        Dim SSCcommand As SqlServerCe.SqlCeCommand
        Dim SSCconnection As SqlServerCe.SqlCeConnection
        Dim SSCreader As SqlServerCe.SqlCeDataReader
        ' The 1-based position of the row being read; its value after the loop also tells whether
        ' any row came back.
        Dim counter As Integer = 1
        ' Date of the first row read; rows are used only while their date equals it.
        Dim lastdate As Date
        ' The same exercise text the save handler writes, so the WHERE clause finds those rows.
        thisexercise = "Hammer Curls"

        ' The boxes and the SET, WEIGHT and REPS fields are reset first, so a line the query does
        ' not fill shows empty instead of a value from an earlier call.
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

        ' The same database file that the save handler writes to.
        SSCconnection = New SqlServerCe.SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        SSCconnection.Open()
        Dim SelectQuery As String
        ' Rows come newest date first, then newest row first within a date. Each save writes
        ' three rows, empty boxes as zeros, so the first three are the last save, its third line
        ' first.
        SelectQuery = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        ' The exercise is bound as a parameter of the same type and length that the insert uses.
        SelectQuery = SelectQuery & "(exercise = ?"
        SelectQuery = SelectQuery & ")  ORDER BY date DESC,exercise_id DESC"

        'Command and Reader objects
        SSCcommand = New SqlServerCe.SqlCeCommand(SelectQuery, SSCconnection)
        SSCcommand.Parameters.Add(New SqlServerCe.SqlCeParameter( _
            "exercise", SqlDbType.NChar, 35))
        SSCcommand.Parameters("exercise").Value = thisexercise
        ' The reader holds the connection until both are closed after the loop.
        SSCreader = SSCcommand.ExecuteReader()

        ' Rows of the latest date are read but only the first three are kept; counter keeps
        ' counting past 3.
        Do While SSCreader.Read()
            ' The first row fixes lastdate; the next line then stops at the first row from an
            ' older date, so rows from two different days are never mixed.
            If counter = 1 Then lastdate = CDate(SSCreader("date"))
            If CDate(SSCreader("date")) <> lastdate Then Exit Do
            ' Rows arrive newest first, so row 1 holds the third line, row 2 the second and row 3
            ' the first. Example: if a save's rows have exercise_id 41, 42 and 43 in insert order,
            ' they come back as 43, 42, 41 and fill SET3, SET2 and SET1 in turn. If the newest
            ' date has only one row, only the third line is filled; rows 4 and later change
            ' nothing.
            If counter = 3 Then
                SET1 = SSCreader("set_number")
                WEIGHT1 = SSCreader("weight")
                REPS1 = SSCreader("reps")
            ElseIf counter = 2 Then
                SET2 = SSCreader("set_number")
                WEIGHT2 = SSCreader("weight")
                REPS2 = SSCreader("reps")
            ElseIf counter = 1 Then
                SET3 = SSCreader("set_number")
                WEIGHT3 = SSCreader("weight")
                REPS3 = SSCreader("reps")
            End If
            counter = counter + 1
        Loop

        ' The reader is closed before its connection.
        SSCreader.Close()
        SSCconnection.Close()

        ' counter is still 1 only when no row was read.
        If counter = 1 Then
            ' The fields are all still 0 at this point, so the boxes below stay empty.
            MsgBox("Sorry, There are no entries to display for this exercise.", , "Workout Wizard")
        End If

        ' Each field is written as text, then compared with 0 as a number. Example: SET1 = 2,
        ' WEIGHT1 = 0 and REPS1 = 12 show as "2", an empty box and "12".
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

        ' Second line into boxes 4b, 5 and 6.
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

        ' Third line into boxes 7b, 8 and 9; this line comes from the first row the query
        ' returned.
        TextBox7b.Text = SET3
        If TextBox7b.Text = 0 Then
            TextBox7b.Text = ""
        End If

        TextBox8.Text = WEIGHT3
        If TextBox8.Text = 0 Then
            TextBox8.Text = ""
        End If

        ' TextBox9 ends the fill; none of the numeric copies is changed here, and focus stays
        ' where it was.
        TextBox9.Text = REPS3
        If TextBox9.Text = 0 Then
            TextBox9.Text = ""
        End If

    End Sub

End Class
