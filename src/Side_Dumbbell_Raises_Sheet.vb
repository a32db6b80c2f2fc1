' Runs a data-entry sheet for one exercise. It has nine boxes in three rows of set number, weight
' and reps, typed with on-screen digit pictures, and it stores them as three rows in the
' workout_ppc table of a local SQL Server Compact database. It can also prefill the boxes from the
' newest day already stored for the exercise. The digit and clear handlers act on whichever box
' has focus, and they keep each box's text and its Integer mirror field in step. Save rereads
' every box, copies the values into the ex* fields and runs one insert per row on one connection,
' while autofill reads rows back into the SET/WEIGHT/REPS fields and then into the boxes. The
' clrcounter, savecounter and checkboxcounter fields carry state from one click to the next.
Imports System.Data.SqlServerCe
Partial Public Class Side_Dumbbell_Raises_Sheet

    ''' <summary>
    ''' Integer mirrors of the nine boxes. Save maps TextBox1 to 3 to the first row's set, weight
    ''' and reps, 4b to 6 to the second row and 7b to 9 to the third. Each digit tap updates them
    ''' and each clear sets them to 0. Save converts every box's text again before it uses them, so
    ''' a box whose mirror is stale is still stored as it is shown.
    ''' </summary>
    Dim textbox1Value, textbox2Value, textbox3Value, textbox4bValue, textbox5Value, textbox6Value, textbox7bValue, textbox8Value, textbox9Value As Integer
    ''' <summary>
    ''' Holds 1 after a clear press has emptied the focused box, and while it is still 1 the next
    ''' clear press empties all nine. Digit presses and any box gaining focus set it back to 0, so
    ''' only two clear presses in a row, with nothing in between, wipe the whole sheet.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' Re-entry guard for save. It is 1 while a save is in progress, so another tap on the save
    ''' picture does nothing. It returns to 0 both on the error path and at the normal end.
    ''' </summary>
    Dim savecounter As Integer = 0
    ''' <summary>
    ''' Shared by the three rows inserted per save. thisexercise is also the filter in autofill, so
    ''' the name written on save must match the name autofill searches for character for character.
    ''' </summary>
    Dim user_name As String
    Dim workout_date As Date
    Dim thisexercise As String
    ''' <summary>
    ''' Values bound to the insert parameters. exSetN, exWeightN and exRepsN come from the Nth row
    ''' of boxes.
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
    ''' Counts CheckStateChanged events rather than reading the box. At 0 the next change fills the
    ''' boxes from the last session, and at 1 the next change clears them.
    ''' </summary>
    Dim checkboxcounter As Integer = 0
    ''' <summary>
    ''' Last-session values read by autofill. These are fields, not locals; autofill sets them back
    ''' to 0 at the start of each call.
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

    End Sub

    ''' <summary>
    ''' Entry point when this form is the startup object. Application.Run makes a new sheet the main
    ''' form of the message loop.
    ''' </summary>
    Shared Sub Main()
        Application.Run(New Side_Dumbbell_Raises_Sheet)
    End Sub

    ''' <summary>
    ''' Opens a new WorkoutWizard through the formTracker.frmWorkoutWizard reference. A form already
    ''' held there is closed before it is replaced, so this handler keeps at most one such form open
    ''' from its own calls.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If (formTracker.frmWorkoutWizard Is Nothing) Then
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub

    '############### clickevents #############################################################
    Private Sub Side_Dumbbell_Raises_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts entry in the first box. The digit, clear and next pictures act only on a focused
        ' box and do nothing while no box has focus.
        TextBox1.Focus()

    End Sub
    ''' <summary>
    ''' Digit "1" picture. All ten digit handlers follow this pattern: reset clrcounter, append the
    ''' digit to the focused box, and restart the box at the digit alone when the number would
    ''' exceed 10000. The nine If blocks are independent, but only one box can hold focus, so a tap
    ''' changes one box.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' A digit ends any pending double clear, so the next clear press empties only the focused
        ' box.
        clrcounter = 0

        If TextBox1.Focused = True Then
            ' An empty box plus the digit gives "1", so an empty box needs no separate case.
            TextBox1.Text = TextBox1.Text & "1"
            ' VB converts the text to a number for this comparison. Example: "1000" & "1" is
            ' "10001", which is over 10000, so the box restarts as "1". Because of this step no
            ' box fed only by the digit pictures holds more than 10000.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If
            ' Implicit conversion of the text to Integer, so the mirror matches what the box
            ' shows.
            textbox1Value = TextBox1.Text

        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "1"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "1"
            End If
            textbox2Value = TextBox2.Text

        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "1"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "1"
            End If
            textbox3Value = TextBox3.Text

        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "1"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "1"
            End If
            textbox4bValue = TextBox4b.Text

        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "1"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "1"
            End If
            textbox5Value = TextBox5.Text

        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "1"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "1"
            End If
            textbox6Value = TextBox6.Text

        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "1"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "1"
            End If
            textbox7bValue = TextBox7b.Text

        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "1"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "1"
            End If
            textbox8Value = TextBox8.Text

        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "1"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "1"
            End If
            textbox9Value = TextBox9.Text
        End If

    End Sub
    ''' <summary>
    ''' Same pattern with digit 2. Example: "5001" becomes "50012", which is over 10000, so the box
    ''' shows "2"; "500" becomes "5002" and is kept.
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
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "2"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "2"
            End If
            textbox2Value = TextBox2.Text

        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "2"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "2"
            End If
            textbox3Value = TextBox3.Text

        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "2"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "2"
            End If
            textbox4bValue = TextBox4b.Text

        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "2"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "2"
            End If
            textbox5Value = TextBox5.Text

        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "2"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "2"
            End If
            textbox6Value = TextBox6.Text

        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "2"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "2"
            End If
            textbox7bValue = TextBox7b.Text

        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "2"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "2"
            End If
            textbox8Value = TextBox8.Text

        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "2"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "2"
            End If
            textbox9Value = TextBox9.Text

        End If

    End Sub
    ''' <summary>
    ''' Same pattern with digit 3. Example: "12" becomes "123" and the mirror becomes 123; "1234"
    ''' becomes "12343", which is over the limit, so the box restarts as "3".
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
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "3"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "3"
            End If
            textbox2Value = TextBox2.Text

        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "3"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "3"
            End If
            textbox3Value = TextBox3.Text

        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "3"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "3"
            End If
            textbox4bValue = TextBox4b.Text

        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "3"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "3"
            End If
            textbox5Value = TextBox5.Text

        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "3"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "3"
            End If
            textbox6Value = TextBox6.Text

        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "3"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "3"
            End If
            textbox7bValue = TextBox7b.Text

        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "3"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "3"
            End If
            textbox8Value = TextBox8.Text

        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "3"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "3"
            End If
            textbox9Value = TextBox9.Text

        End If

    End Sub
    ''' <summary>
    ''' Same pattern with digit 4. Example: "999" becomes "9994" and stays, since 9994 is not over
    ''' 10000.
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
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "4"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "4"
            End If
            textbox2Value = TextBox2.Text

        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "4"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "4"
            End If
            textbox3Value = TextBox3.Text

        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "4"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "4"
            End If
            textbox4bValue = TextBox4b.Text

        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "4"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "4"
            End If
            textbox5Value = TextBox5.Text

        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "4"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "4"
            End If
            textbox6Value = TextBox6.Text

        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "4"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "4"
            End If
            textbox7bValue = TextBox7b.Text

        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "4"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "4"
            End If
            textbox8Value = TextBox8.Text

        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "4"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "4"
            End If
            textbox9Value = TextBox9.Text

        End If

    End Sub
    ''' <summary>
    ''' Same pattern with digit 5. Example: "2000" becomes "20005", which is over 10000, so the box
    ''' and its mirror become 5.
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
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "5"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "5"
            End If
            textbox2Value = TextBox2.Text

        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "5"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "5"
            End If
            textbox3Value = TextBox3.Text

        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "5"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "5"
            End If
            textbox4bValue = TextBox4b.Text

        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "5"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "5"
            End If
            textbox5Value = TextBox5.Text

        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "5"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "5"
            End If
            textbox6Value = TextBox6.Text

        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "5"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "5"
            End If
            textbox7bValue = TextBox7b.Text

        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "5"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "5"
            End If
            textbox8Value = TextBox8.Text

        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "5"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "5"
            End If
            textbox9Value = TextBox9.Text

        End If

    End Sub
    ''' <summary>
    ''' Same pattern with digit 6. Example: "" becomes "6", then "66", "666" and "6666", and the
    ''' next 6 restarts the box at "6".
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
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "6"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "6"
            End If
            textbox2Value = TextBox2.Text

        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "6"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "6"
            End If
            textbox3Value = TextBox3.Text

        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "6"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "6"
            End If
            textbox4bValue = TextBox4b.Text

        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "6"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "6"
            End If
            textbox5Value = TextBox5.Text

        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "6"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "6"
            End If
            textbox6Value = TextBox6.Text

        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "6"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "6"
            End If
            textbox7bValue = TextBox7b.Text

        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "6"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "6"
            End If
            textbox8Value = TextBox8.Text

        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "6"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "6"
            End If
            textbox9Value = TextBox9.Text

        End If

    End Sub

    ''' <summary>
    ''' Same pattern with digit 7. Each tap sets the mirror from the full text, not from the digit
    ''' alone, so "3" followed by 7 gives a mirror of 37.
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
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "7"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "7"
            End If
            textbox2Value = TextBox2.Text

        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "7"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "7"
            End If
            textbox3Value = TextBox3.Text

        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "7"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "7"
            End If
            textbox4bValue = TextBox4b.Text

        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "7"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "7"
            End If
            textbox5Value = TextBox5.Text

        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "7"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "7"
            End If
            textbox6Value = TextBox6.Text

        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "7"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "7"
            End If
            textbox7bValue = TextBox7b.Text

        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "7"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "7"
            End If
            textbox8Value = TextBox8.Text

        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "7"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "7"
            End If
            textbox9Value = TextBox9.Text

        End If

    End Sub
    ''' <summary>
    ''' Same pattern with digit 8. Example: "10" becomes "108" with mirror 108; "1000" becomes
    ''' "10008", which is over the limit, so the box restarts at "8".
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

        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "8"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "8"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "8"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "8"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "8"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "8"
            End If
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "8"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "8"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "8"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "8"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "8"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "8"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "8"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "8"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "8"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "8"
            End If
            textbox9Value = TextBox9.Text
        End If

    End Sub
    ''' <summary>
    ''' Same pattern with digit 9. Example: "9999" becomes "99999", which is over 10000, so the box
    ''' restarts at "9".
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
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "9"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "9"
            End If
            textbox2Value = TextBox2.Text

        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "9"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "9"
            End If
            textbox3Value = TextBox3.Text

        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "9"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "9"
            End If
            textbox4bValue = TextBox4b.Text

        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "9"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "9"
            End If
            textbox5Value = TextBox5.Text

        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "9"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "9"
            End If
            textbox6Value = TextBox6.Text

        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "9"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "9"
            End If
            textbox7bValue = TextBox7b.Text

        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "9"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "9"
            End If
            textbox8Value = TextBox8.Text

        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "9"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "9"
            End If
            textbox9Value = TextBox9.Text

        End If
    End Sub
    ''' <summary>
    ''' Same pattern with digit 0. The text keeps leading zeros ("" becomes "0", then "00") while
    ''' the mirror holds 0. "1000" &amp; "0" is exactly 10000 and is kept, but "10000" &amp; "0" is
    ''' over the limit and restarts at "0".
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
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text & "0"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "0"
            End If
            textbox2Value = TextBox2.Text

        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text & "0"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "0"
            End If
            textbox3Value = TextBox3.Text

        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text & "0"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "0"
            End If
            textbox4bValue = TextBox4b.Text

        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text & "0"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "0"
            End If
            textbox5Value = TextBox5.Text

        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text & "0"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "0"
            End If
            textbox6Value = TextBox6.Text

        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text & "0"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "0"
            End If
            textbox7bValue = TextBox7b.Text

        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text & "0"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "0"
            End If
            textbox8Value = TextBox8.Text

        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text & "0"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "0"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' Clear picture. The double-press check runs before the single-box checks. After it empties
    ''' all nine boxes it moves focus to TextBox1. If TextBox1 is focused by the time the checks
    ''' below run, it is emptied again and clrcounter returns to 1.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        ' Second consecutive clear press: empties every box, zeroes every mirror and starts entry
        ' again at the first box.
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
            TextBox1.Focus()
        End If
        ' Single clear: empties only the focused box and arms clrcounter, so a second press right
        ' after this one clears all nine boxes.
        If TextBox1.Focused = True Then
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
    ''' Entering any box cancels a pending double clear, so clearing one box and then another does
    ''' not wipe the sheet.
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
    ''' Next-field picture: moves focus one box forward in row order (1, 2, 3, 4b, 5, 6, 7b, 8, 9)
    ''' and wraps from TextBox9 back to TextBox1.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' Allows one step per tap. Once TextBox1 hands focus to TextBox2, the TextBox2 test below
        ' could see it focused and move on again, and so on down the chain. With counter set to 1,
        ' every later test fails.
        Dim counter As Integer = 0
        If TextBox1.Focused And counter = 0 Then
            TextBox2.Focus()
            counter = 1
        End If
        If TextBox2.Focused And counter = 0 Then
            TextBox3.Focus()
            counter = 1
        End If
        If TextBox3.Focused And counter = 0 Then
            TextBox4b.Focus()
            counter = 1
        End If
        If TextBox4b.Focused And counter = 0 Then
            TextBox5.Focus()
            counter = 1
        End If
        If TextBox5.Focused And counter = 0 Then
            TextBox6.Focus()
            counter = 1
        End If
        If TextBox6.Focused And counter = 0 Then
            TextBox7b.Focus()
            counter = 1
        End If
        If TextBox7b.Focused And counter = 0 Then
            TextBox8.Focus()
            counter = 1
        End If
        If TextBox8.Focused And counter = 0 Then
            TextBox9.Focus()
            counter = 1
        End If
        ' Wrap to the first box. counter prevents this when the same tap has just moved focus here
        ' from TextBox8.
        If TextBox9.Focused And counter = 0 Then
            TextBox1.Focus()
            counter = 1
        End If
    End Sub
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        ' Only one save can run at a time. A tap that arrives while savecounter is 1 falls through
        ' without doing anything.
        If savecounter = 0 Then
            savecounter = 1
            ' Empty boxes become 0 so the Integer conversions below succeed. A row left blank is
            ' stored as three zeros, which autofill later shows as empty boxes.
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

            ' The mirrors are rebuilt from the box text here, so values placed by autofill, which
            ' sets only the text, are saved as shown.
            textbox1Value = TextBox1.Text
            textbox2Value = TextBox2.Text
            textbox3Value = TextBox3.Text
            textbox4bValue = TextBox4b.Text
            textbox5Value = TextBox5.Text
            textbox6Value = TextBox6.Text
            textbox7bValue = TextBox7b.Text
            textbox8Value = TextBox8.Text
            textbox9Value = TextBox9.Text
            ' Row mapping for the inserts: boxes 1 to 3 feed the first insert, 4b to 6 the second
            ' and 7b to 9 the third.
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
            ' autofill relies on that equality to treat a day's rows as one group.
            workout_date = Date.Today()
            user_name = "xxx"
            ' Must stay identical to the name autofill filters on, or autofill finds none of the
            ' rows saved here.
            thisexercise = "Side Dumbbell Raises"

            Dim conn As SqlCeConnection = Nothing
            Try
                ' Create the connection..
                conn = New SqlCeConnection( _
                 "Data Source =\My Documents\pww_dbase.sdf")


                ' Create a Command object.
                Dim cmd1, cmd2, cmd3 As SqlCeCommand
                ' One command per grid row. Each command gets its own parameter set, and all three
                ' run on the same connection.
                cmd1 = conn.CreateCommand()
                cmd2 = conn.CreateCommand()
                cmd3 = conn.CreateCommand()


                ' Create an insert statement.
                cmd1.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"


                ' Add the parameters for the InsertCommandText.
                ' into the Command.Parameters collection.
                cmd1.Parameters.Add( _
                   New SqlCeParameter _
                   ("user_name", SqlDbType.NChar, 30))


                ' Parameters bind to the ? markers by position, so the Add order must follow the
                ' column list in the statement: user_name, date, exercise, set_number, weight,
                ' reps.
                cmd1.Parameters.Add( _
                   New SqlCeParameter _
                   ("date", SqlDbType.DateTime))

                cmd1.Parameters.Add( _
                   New SqlCeParameter _
                   ("exercise", SqlDbType.NChar, 35))

                cmd1.Parameters.Add( _
                   New SqlCeParameter _
                   ("set_number", SqlDbType.Int))

                cmd1.Parameters.Add( _
                   New SqlCeParameter _
                   ("weight", SqlDbType.Int))

                cmd1.Parameters.Add( _
                   New SqlCeParameter _
                   ("reps", SqlDbType.Int))


                ' Values are assigned and the statement is
                ' executed.
                cmd1.Parameters("user_name").Value = user_name
                cmd1.Parameters("date").Value = workout_date
                cmd1.Parameters("exercise").Value = thisexercise
                cmd1.Parameters("set_number").Value = exSet1
                cmd1.Parameters("weight").Value = exWeight1
                cmd1.Parameters("reps").Value = exReps1


                ' The connection opens just before the first insert and stays open for all three.
                ' No transaction wraps them, so if a later insert fails, the rows already inserted
                ' stay in the table.
                conn.Open()
                cmd1.ExecuteNonQuery()
                ' Create an insert statement.
                cmd2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"


                ' Add the parameters for the InsertCommandText.
                ' into the Command.Parameters collection.
                cmd2.Parameters.Add( _
                   New SqlCeParameter _
                   ("user_name", SqlDbType.NChar, 30))


                cmd2.Parameters.Add( _
                   New SqlCeParameter _
                   ("date", SqlDbType.DateTime))

                cmd2.Parameters.Add( _
                   New SqlCeParameter _
                   ("exercise", SqlDbType.NChar, 35))

                cmd2.Parameters.Add( _
                   New SqlCeParameter _
                   ("set_number", SqlDbType.Int))

                cmd2.Parameters.Add( _
                   New SqlCeParameter _
                   ("weight", SqlDbType.Int))

                cmd2.Parameters.Add( _
                   New SqlCeParameter _
                   ("reps", SqlDbType.Int))


                ' Values are assigned and the statement is
                ' executed.
                cmd2.Parameters("user_name").Value = user_name
                cmd2.Parameters("date").Value = workout_date
                cmd2.Parameters("exercise").Value = thisexercise
                ' Second grid row, taken from boxes 4b, 5 and 6.
                cmd2.Parameters("set_number").Value = exSet2
                cmd2.Parameters("weight").Value = exWeight2
                cmd2.Parameters("reps").Value = exReps2

                ' Execute the command.
                cmd2.ExecuteNonQuery()
                ' Create an insert statement.
                cmd3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"


                ' Add the parameters for the InsertCommandText.
                ' into the Command.Parameters collection.
                cmd3.Parameters.Add( _
                   New SqlCeParameter _
                   ("user_name", SqlDbType.NChar, 30))


                cmd3.Parameters.Add( _
                   New SqlCeParameter _
                   ("date", SqlDbType.DateTime))

                cmd3.Parameters.Add( _
                   New SqlCeParameter _
                   ("exercise", SqlDbType.NChar, 35))

                cmd3.Parameters.Add( _
                   New SqlCeParameter _
                   ("set_number", SqlDbType.Int))

                cmd3.Parameters.Add( _
                   New SqlCeParameter _
                   ("weight", SqlDbType.Int))

                cmd3.Parameters.Add( _
                   New SqlCeParameter _
                   ("reps", SqlDbType.Int))


                ' Values are assigned and the statement is
                ' executed.
                cmd3.Parameters("user_name").Value = user_name
                cmd3.Parameters("date").Value = workout_date
                cmd3.Parameters("exercise").Value = thisexercise
                ' Third grid row, taken from boxes 7b, 8 and 9. It is inserted last, so in
                ' autofill's newest-first order it is read first.
                cmd3.Parameters("set_number").Value = exSet3
                cmd3.Parameters("weight").Value = exWeight3
                cmd3.Parameters("reps").Value = exReps3

                ' Execute the command.
                cmd3.ExecuteNonQuery()
            Catch oExcp As SqlCeException
                ' The boxes keep their values so the sets can be saved again.
                MsgBox("Your " & thisexercise & " sets could not be saved. " & oExcp.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                ' Releases the guard so the save picture works again after the message is
                ' dismissed.
                savecounter = 0
                Return
            Finally
                ' Closes only a connection that is open. An error before conn.Open() has nothing
                ' to close.
                If conn.State = ConnectionState.Open Then
                    conn.Close()
                End If

            End Try
            Dim Msg As MsgBoxResult
            ' Both answers clear the grid. Yes keeps the sheet up for more sets, and No hides it.
            Msg = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")
            If Msg = MsgBoxResult.Yes Then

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
                ' Unchecking raises CheckStateChanged only if the box was checked. In that case
                ' the handler clears the boxes again and resets checkboxcounter to 0, so the next
                ' check fills the boxes instead of clearing them.
                CheckBox1.CheckState = CheckState.Unchecked
                TextBox1.Focus()
            End If
            If Msg = MsgBoxResult.No Then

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
                ' Hide keeps the form instance and its fields alive; only the boxes and mirrors
                ' were reset.
                Me.Hide()
            End If
            ' Reached only after a successful save. The error path has already reset the guard
            ' before it returned.
            savecounter = 0
        End If
    End Sub
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        ' Alternates between fill and clear. Example: check (counter 0, so autofill runs and
        ' counter becomes 1), then uncheck (counter 1, so the boxes are cleared and counter
        ' becomes 0).
        If checkboxcounter = 0 Then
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
    ''' Fills the grid from the newest day stored for this exercise. It reads rows newest first and
    ''' stops at the first row whose date differs from the first row's. The first row read goes to
    ''' the third grid row, the second to the second and the third to the first, so the grid shows
    ''' the sets in the order they were saved.
    ''' </summary>
    Public Sub autofill()
        Dim counter As Integer
        counter = 1
        Dim firstdate As Date
        ' Reset on every call so that slots with no matching row end as 0 and show as empty,
        ' rather than keeping values from an earlier call.
        SET1 = 0
        WEIGHT1 = 0
        REPS1 = 0
        SET2 = 0
        WEIGHT2 = 0
        REPS2 = 0
        SET3 = 0
        WEIGHT3 = 0
        REPS3 = 0
        thisexercise = "Side Dumbbell Raises"
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""

        Dim objrs As SqlCeDataReader
        Dim sSQL As String
        Dim cmd As SqlCeCommand
        ' Opens its own connection, separate from the one save uses, and closes it after reading.
        Dim conn As New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        conn.Open()


        'build a SQLstring that will give you the last session workout
        sSQL = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        sSQL = sSQL & "(exercise = ?"
        ' Newest date first, and within a date newest row first, so the first three rows are the
        ' last save, its third line first. Rows saved from blank boxes hold 0 in all three columns.
        ' Only rows of the newest date are used; slots it does not fill stay empty.
        sSQL = sSQL & ")  ORDER BY date DESC,exercise_id DESC" 'uses workout_ppc data table

        'Build a Command Object
        cmd = New SqlCeCommand(sSQL, conn)
        ' Binds the exercise name to the single ? marker in the WHERE clause.
        cmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        cmd.Parameters("exercise").Value = thisexercise

        'Fire up the sql gun
        objrs = cmd.ExecuteReader

        'Cycle through datareader putting field values in the right slots
        Do While objrs.Read
            ' The first row fixes the date for the group, and the first row with another date ends
            ' the loop. Rows after the third with the same date match no slot below and are read
            ' and passed over.
            If counter = 1 Then
                firstdate = CDate(objrs.Item("date"))
            ElseIf CDate(objrs.Item("date")) <> firstdate Then
                Exit Do
            End If
            ' counter values 1, 2 and 3 map to grid rows 3, 2 and 1. Example: if the last save
            ' held set numbers 1, 2 and 3 in its rows, they are read as 3, 2, 1 and land in SET3,
            ' SET2 and SET1, which puts them back in boxes 7b, 4b and TextBox1.
            If counter = 3 Then

                ' The column values are converted implicitly to Integer.
                SET1 = objrs.Item("set_number")
                WEIGHT1 = objrs.Item("weight")
                REPS1 = objrs.Item("reps")
            ElseIf counter = 2 Then

                SET2 = objrs.Item("set_number")
                WEIGHT2 = objrs.Item("weight")
                REPS2 = objrs.Item("reps")
            ElseIf counter = 1 Then

                SET3 = objrs.Item("set_number")
                WEIGHT3 = objrs.Item("weight")
                REPS3 = objrs.Item("reps")
            End If
            counter = counter + 1
        Loop

        'clean up
        objrs.Close()
        ' The reader is closed before its connection.
        conn.Close()
        ' The message shows only when no row has been read in this call.
        If counter = 1 Then
            ' All nine fields were reset at the start, so with no rows the boxes stay empty after
            ' the message.
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
        End If

        ' Each value is written as text and then compared with 0 as a number, so zeros, including
        ' those saved from blank boxes, show as empty boxes. Example: a save of 1, 20, 12 in the
        ' first row with the rest blank refills TextBox1 to 3 and leaves the other six empty.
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
        ' Second grid row, from the second row read on the newest day.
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
        ' Third grid row, from the first row read, which is the newest row of that day.
        TextBox7b.Text = SET3
        If TextBox7b.Text = 0 Then
            TextBox7b.Text = ""
        End If
        TextBox8.Text = WEIGHT3
        If TextBox8.Text = 0 Then
            TextBox8.Text = ""
        End If
        ' Only the box text is set here. The textbox*Value mirrors keep their old values until a
        ' digit, clear or save updates them from the text.
        TextBox9.Text = REPS3
        If TextBox9.Text = 0 Then
            TextBox9.Text = ""
        End If

    End Sub
End Class
