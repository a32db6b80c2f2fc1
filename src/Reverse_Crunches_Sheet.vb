' Records up to three lines of one exercise, each a set number, weight and reps, in nine text
' boxes, and stores them as rows of the workout_ppc table in a SQL Server Compact database.
' Picture boxes act as an on-screen keypad: the digit pictures append to whichever box has focus
' and mirror the text into Integer fields, one picture moves focus to the next box, and another
' clears one box or, on a second press, all of them. The save picture copies the boxes into three
' inserts and then asks whether more sets follow. Ticking the checkbox runs autofill, which reads
' the newest save back into the boxes. Three counters hold the shared state: clrcounter arms the
' clear-all, savecounter blocks a second save while one runs, and checkboxcounter decides whether
' a checkbox change fills or clears the boxes.
Imports System.Data.SqlServerCe
''' <summary>
''' Keeps no open database object between calls: the save and autofill each create, open and close
''' their own connection.
''' </summary>
Public Class Reverse_Crunches_Sheet
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Integer mirrors of the nine boxes. The save maps boxes 1, 2, 3 to set number, weight and
    ''' reps of the first line; 4b, 5, 6 to the second; 7b, 8, 9 to the third. The keypad, clear,
    ''' checkbox and save handlers keep them in step with the box text.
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
    ''' Is 1 only right after the clear picture emptied a focused box. Any digit press or any box
    ''' gaining focus sets it back to 0, so a clear-all needs two clear presses in a row with
    ''' nothing between them.
    ''' </summary>
    Private clrcounter As Integer = 0
    ''' <summary>
    ''' Set to 1 while a save runs and back to 0 when the save fails or finishes; the save handler
    ''' does its work only when this is 0.
    ''' </summary>
    Private savecounter As Integer = 0
    ''' <summary>
    ''' Values for the three fixed parameters of each insert, all assigned just before the inserts
    ''' run.
    ''' </summary>
    Private user_name As String
    Private workout_date As Date
    Private thisexercise As String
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
    ''' Alternates between 0 and 1 on each check-state change: 0 means the next change runs
    ''' autofill, 1 means it clears the boxes. It follows the count of changes, not whether the box
    ''' is ticked.
    ''' </summary>
    Private checkboxcounter As Integer = 0
    ''' <summary>
    ''' The last save's lines as read by autofill, which resets them to 0 first.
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
    ''' Only builds the designer controls; every field starts at its declared value or at 0.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Entry point that runs this form as the application's main window.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New Reverse_Crunches_Sheet())
    End Sub
    ''' <summary>
    ''' Opens a fresh WorkoutWizard each time the menu item is chosen.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As Object, _
     ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' Any instance already held in frmWorkoutWizard is closed before a new one replaces it, so
        ' this handler leaves one shown instance behind.
        If frmWorkoutWizard Is Nothing Then
            frmWorkoutWizard = New WorkoutWizard
        Else
            frmWorkoutWizard.Close()
            frmWorkoutWizard = New WorkoutWizard
        End If
        frmWorkoutWizard.Show()
    End Sub

    ''' <summary>
    ''' Focus starts on the first box because the keypad handlers act only on a focused box; with no
    ''' box focused a digit press changes nothing.
    ''' </summary>
    Private Sub Reverse_Crunches_Sheet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Digit 1 of the keypad. The nine If blocks are independent, but only the box holding focus
    ''' passes its test, so at most one box changes. That box gets the digit appended to its text,
    ''' the text is capped, and its Integer field is read back from the text.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Any digit press cancels a pending clear-all, so the next clear press empties only the
        ' focused box again.
        clrcounter = 0
        If TextBox1.Focused = True Then
            ' Appending to the text builds the number digit by digit: an empty box becomes "1", a
            ' box showing "12" becomes "121".
            TextBox1.Text = TextBox1.Text + "1"
            ' The text is converted to a number for this comparison, so the cap is by value, not
            ' length. Example: "1000" plus "1" gives "10001", above 10000, so the box restarts at
            ' the pressed digit, "1". The largest value kept is 10000 itself.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If
            ' Keeps the field equal to the number the box now shows, so clear and save see the
            ' same value.
            textbox1Value = TextBox1.Text
        End If
        ' Box 2 is the weight of the first line; the steps are the same as for box 1.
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
        ' Box 4b starts the second line with its set number.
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
        ' Box 7b starts the third line with its set number.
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
    ''' Digit 2, same steps as the digit 1 handler. Example: "5000" plus "2" gives "50002", above
    ''' 10000, so the box restarts at "2" and its field becomes 2.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "2"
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
    ''' Digit 3. Example: box 5 showing "45" becomes "453", within the cap, so the text is kept and
    ''' textbox5Value becomes 453.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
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
    ''' Digit 4. Example: "999" becomes "9994", still under 10000, so it is kept; one more digit
    ''' would pass the cap and restart the box at that digit.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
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
    ''' Digit 5. Example: "1000" becomes "10005", above 10000, so the box shows "5" and its field is
    ''' 5.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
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
    ''' Digit 6. A leading zero stays in the text but not in the field: an empty box given 0 and
    ''' then 6 shows "06", and its field is 6.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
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
    ''' Digit 7. Example: "700" becomes "7007", under the cap, so the field becomes 7007.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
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
    ''' Digit 8. Example: "2000" becomes "20008", above 10000, so the box restarts at "8".
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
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
    ''' Digit 9. Example: "9999" becomes "99999", above 10000, so the box restarts at "9".
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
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
    ''' Digit 0. "1000" plus "0" gives "10000", which equals the cap and is kept; "1001" plus "0"
    ''' gives "10010", above it, so the box restarts at "0".
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "0"
            ' Restarting at "0" leaves the box showing 0, not empty; at save time it is stored as
            ' 0 like a blank box.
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

    ''' <summary>
    ''' Clear picture, in two steps. A first press empties the focused box and arms the clear-all; a
    ''' second press in a row empties all nine boxes and their fields.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        ' The clear-all block runs before the per-box checks below, so on a second press both
        ' parts run in that order.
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
            ' If this call gives TextBox1 focus, the check for box 1 below also runs, empties the
            ' already empty box and sets clrcounter to 1 again.
            TextBox1.Focus()
        End If
        ' Only the focused box passes its test, so a single press empties that one box, zeroes its
        ' field and arms the clear-all.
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
    ''' Focus moving to any box, by tapping it or through the next-field picture, cancels a pending
    ''' clear-all, as do the matching handlers for the other eight boxes.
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
    ''' Next-field picture: moves focus one box along in the order 1, 2, 3, 4b, 5, 6, 7b, 8, 9 and
    ''' from box 9 back to box 1.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' Without this flag the checks would chain: after box 1 hands focus to box 2, the next
        ' test would find box 2 focused and move on again, through every box. The flag stops after
        ' the first move.
        Dim changed As Integer = 0
        If TextBox1.Focused And changed = 0 Then
            TextBox2.Focus()
            changed = 1
        End If
        If TextBox2.Focused And changed = 0 Then
            TextBox3.Focus()
            changed = 1
        End If
        If TextBox3.Focused And changed = 0 Then
            TextBox4b.Focus()
            changed = 1
        End If
        If TextBox4b.Focused And changed = 0 Then
            TextBox5.Focus()
            changed = 1
        End If
        If TextBox5.Focused And changed = 0 Then
            TextBox6.Focus()
            changed = 1
        End If
        If TextBox6.Focused And changed = 0 Then
            TextBox7b.Focus()
            changed = 1
        End If
        If TextBox7b.Focused And changed = 0 Then
            TextBox8.Focus()
            changed = 1
        End If

        If TextBox8.Focused And changed = 0 Then
            TextBox9.Focus()
            changed = 1
        End If
        ' Wraps around, so repeated presses cycle through all nine boxes.
        If TextBox9.Focused And changed = 0 Then
            TextBox1.Focus()
            changed = 1
        End If
    End Sub
    ''' <summary>
    ''' Save picture: writes the three lines of boxes as three rows of workout_ppc, then asks
    ''' whether more sets follow and clears the boxes.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click

        ' Guard against a second save starting while one is in progress.
        If savecounter = 0 Then
            If TextBox1.Text = "" Then TextBox1.Text = 0
            If TextBox2.Text = "" Then TextBox2.Text = 0
            If TextBox3.Text = "" Then TextBox3.Text = 0
            If TextBox4b.Text = "" Then TextBox4b.Text = 0
            If TextBox5.Text = "" Then TextBox5.Text = 0
            If TextBox6.Text = "" Then TextBox6.Text = 0
            If TextBox7b.Text = "" Then TextBox7b.Text = 0
            If TextBox8.Text = "" Then TextBox8.Text = 0
            If TextBox9.Text = "" Then TextBox9.Text = 0
            ' Reads each box back into its field, so the values saved are the current box text.
            textbox1Value = TextBox1.Text
            textbox2Value = TextBox2.Text
            textbox3Value = TextBox3.Text
            textbox4bValue = TextBox4b.Text
            textbox5Value = TextBox5.Text
            textbox6Value = TextBox6.Text
            textbox7bValue = TextBox7b.Text
            textbox8Value = TextBox8.Text
            textbox9Value = TextBox9.Text
            savecounter = 1
            ' Each line of three boxes becomes one row: set number, weight and reps.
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
            ' Date.Today carries no time of day, so all saves on one day share the same date value
            ' and autofill orders them by exercise_id, the order they were saved in.
            workout_date = Date.Today()
            ' Receives the Yes/No answer once the inserts succeed.
            Dim returnVal As Integer

            user_name = "xxx"
            thisexercise = "Reverse Crunches"
            ' Starts as Nothing so the Finally block can test it.
            Dim conn As SqlCeConnection = Nothing
            Dim insertCmd As SqlCeCommand
            Dim insertCmd1 As SqlCeCommand
            Dim insertCmd2 As SqlCeCommand
            Try
                ' Opens the same database file that autofill reads.
                conn = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
                insertCmd = conn.CreateCommand()
                insertCmd1 = conn.CreateCommand()
                insertCmd2 = conn.CreateCommand()
                ' The ? markers are matched by position, so the parameters must be added in column
                ' order: user name, date, exercise, set number, weight and reps.
                insertCmd.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " & _
                  "Values (?,?,?,?,?,?)"
                ' The user name and exercise go in as NChar of length 30 and 35; the set number,
                ' weight and reps go in as Int.
                insertCmd.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                insertCmd.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                insertCmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                insertCmd.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                insertCmd.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                insertCmd.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                ' The user name, date and exercise are the same for all three rows; only the set
                ' number, weight and reps differ per line.
                insertCmd.Parameters("user_name").Value = user_name
                insertCmd.Parameters("date").Value = workout_date
                insertCmd.Parameters("exercise").Value = thisexercise
                insertCmd.Parameters("set_number").Value = exSet1
                insertCmd.Parameters("weight").Value = exWeight1
                insertCmd.Parameters("reps").Value = exReps1
                ' Opened only once the first command is fully set up; the second and third
                ' commands run on this same open connection.
                conn.Open()
                insertCmd.ExecuteNonQuery()
                ' Second line of boxes (4b, 5, 6), with the same statement and parameter order.
                insertCmd1.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " & _
                  "Values (?,?,?,?,?,?)"
                insertCmd1.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                insertCmd1.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                insertCmd1.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                insertCmd1.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                insertCmd1.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                insertCmd1.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                insertCmd1.Parameters("user_name").Value = user_name
                insertCmd1.Parameters("date").Value = workout_date
                insertCmd1.Parameters("exercise").Value = thisexercise
                insertCmd1.Parameters("set_number").Value = exSet2
                insertCmd1.Parameters("weight").Value = exWeight2
                insertCmd1.Parameters("reps").Value = exReps2
                ' Runs while the connection opened for the first insert is still open.
                insertCmd1.ExecuteNonQuery()
                ' Third line of boxes (7b, 8, 9), with the same statement and parameter order.
                insertCmd2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " & _
                  "Values (?,?,?,?,?,?)"
                insertCmd2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                insertCmd2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                insertCmd2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                insertCmd2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                insertCmd2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                insertCmd2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                insertCmd2.Parameters("user_name").Value = user_name
                insertCmd2.Parameters("date").Value = workout_date
                insertCmd2.Parameters("exercise").Value = thisexercise
                insertCmd2.Parameters("set_number").Value = exSet3
                insertCmd2.Parameters("weight").Value = exWeight3
                insertCmd2.Parameters("reps").Value = exReps3
                ' The three inserts run one after another with no transaction around them, so each
                ' row stays written once its own insert succeeds.
                insertCmd2.ExecuteNonQuery()

            Catch ex As SqlCeException
                ' Only SqlCeException is caught. The message shows the database error text,
                ' savecounter returns to 0 so the save can be retried, and Exit Sub skips the
                ' question below; rows already inserted before the failure remain.
                MsgBox("Your " + thisexercise + " sets could not be saved. " + ex.Message, 0, "Workout Wizard")
                savecounter = 0
                Exit Sub
            Finally
                ' Finally also runs on the Exit Sub path, so the connection is closed after
                ' success and after a caught failure.
                If conn.State = ConnectionState.Open Then conn.Close()
            End Try

            ' Style 4 shows Yes and No buttons; MsgBox returns 6 for Yes and 7 for No.
            returnVal = MsgBox("Your " + thisexercise + " sets have been saved. Will you be adding more sets for this exercise?", 4, "Workout Wizard")



            ' Yes clears the boxes and fields for the next lines and puts focus back on the first
            ' box.
            If returnVal = 6 Then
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
                ' Unticking raises CheckStateChanged only if the box was ticked. With
                ' checkboxcounter at 1 after an autofill, that handler clears the boxes again and
                ' sets the counter back to 0, so the next tick runs autofill again.
                Me.CheckBox1.CheckState = CheckState.Unchecked
                TextBox1.Focus()
            End If

            ' No clears the same way but hides the form rather than closing it, so this instance
            ' and its fields remain for a later Show.
            If returnVal = 7 Then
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
                Me.CheckBox1.CheckState = CheckState.Unchecked
                Me.Hide()
            End If
            ' Reached after either answer, so the save picture works again.
            savecounter = 0
        End If
    End Sub
    ''' <summary>
    ''' Fills or clears the boxes on each check-state change, chosen by checkboxcounter rather than
    ''' by the tick itself.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As Object, _
     ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        ' First change since the last reset: load the newest save into the boxes.
        If checkboxcounter = 0 Then
            autofill()
            ' The counter rises only after autofill returns; if autofill throws, it stays 0 and
            ' the next change tries autofill again.
            checkboxcounter = checkboxcounter + 1
        Else
            ' Second change: empties all nine boxes and fields and resets the counter, whether the
            ' box is now ticked or not.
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
    ''' Fills the nine boxes from the three lines of the last save for this exercise, each in its
    ''' own line. Rows for every user name are included.
    ''' </summary>
    Public Sub autofill()
        ' Counts rows read plus one. After the loop it is 1 only when the query returned no row at
        ' all.
        Dim x As Integer
        Dim sql As String
        Dim cmd As SqlCeCommand
        Dim conn As SqlCeConnection
        Dim reader As SqlCeDataReader
        Dim lastDate As Date
        x = 1
        ' The exercise name here must match the one the save writes, or autofill finds none of
        ' this sheet's rows.
        thisexercise = "Reverse Crunches"
        SET1 = 0 : WEIGHT1 = 0 : REPS1 = 0
        SET2 = 0 : WEIGHT2 = 0 : REPS2 = 0
        SET3 = 0 : WEIGHT3 = 0 : REPS3 = 0
        ' The boxes are blanked but their Integer fields are left as they were; the fields change
        ' only on the next keypad press, clear, checkbox clear or save.
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""

        ' No Try here: a failure to open or query passes up to the caller, CheckStateChanged.
        conn = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        conn.Open()
        ' Get row from workout table
        sql = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        ' The exercise is the only filter, bound through the ? marker like the inserts.
        sql = sql + "(exercise = ?"
        sql += ")  ORDER BY date DESC,exercise_id DESC"
        ' Newest date first, then newest row first. Each save writes three rows, so the first three
        ' are the last save, its third line first.
        cmd = New SqlCeCommand(sql, conn)
        cmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        cmd.Parameters("exercise").Value = thisexercise
        reader = cmd.ExecuteReader()
        ' Only the first three rows of the newest date are kept; later rows of that date are read
        ' but ignored. Saving only set 1 writes (1, w, r) plus two (0, 0, 0) rows; the zero rows
        ' are read too, so set 1 lands in the first row of boxes.
        While reader.Read()
            ' The first row's date decides which save is read; the next test ends the loop at the
            ' first row with a different date.
            If x = 1 Then lastDate = reader("date")
            If reader("date") <> lastDate Then Exit While
            ' x maps rows to lines in reverse: the newest row (x = 1) is the third line, x = 2 the
            ' second, x = 3 the first. Example: a save of (1, 20, 15), (2, 20, 12), (3, 20, 10)
            ' comes back as set 3, set 2, set 1, and each returns to its own row of boxes.
            If (x = 3) Then
                SET1 = reader("set_number")
                WEIGHT1 = reader("weight")
                REPS1 = reader("reps")
            ElseIf (x = 2) Then
                SET2 = reader("set_number")
                WEIGHT2 = reader("weight")
                REPS2 = reader("reps")
            ElseIf (x = 1) Then
                SET3 = reader("set_number")
                WEIGHT3 = reader("weight")
                REPS3 = reader("reps")
            End If
            ' Keeps counting past 3, so later rows of the same date still advance x but no longer
            ' match a branch.
            x = x + 1
        End While
        ' The reader is closed before its connection.
        reader.Close()
        conn.Close()
        ' This notice appears only when no row was read. The boxes are filled below either way.
        If x = 1 Then
            Dim returnVal As Integer
            returnVal = MsgBox("Sorry, There are no entries to display for this exercise.", 0, "Workout Wizard")
        End If
        ' Each Integer is shown as text and a text of 0 is then blanked, so a saved 0, such as a
        ' weight of 0 or a row of zeros from a blank line, leaves the box empty rather than
        ' showing 0.
        TextBox1.Text = SET1
        If TextBox1.Text = 0 Then TextBox1.Text = ""
        TextBox2.Text = WEIGHT1
        If TextBox2.Text = 0 Then TextBox2.Text = ""
        TextBox3.Text = REPS1
        If TextBox3.Text = 0 Then TextBox3.Text = ""
        TextBox4b.Text = SET2
        If TextBox4b.Text = 0 Then TextBox4b.Text = ""
        TextBox5.Text = WEIGHT2
        If TextBox5.Text = 0 Then TextBox5.Text = ""
        TextBox6.Text = REPS2
        If TextBox6.Text = 0 Then TextBox6.Text = ""
        TextBox7b.Text = SET3
        If TextBox7b.Text = 0 Then TextBox7b.Text = ""
        TextBox8.Text = WEIGHT3
        If TextBox8.Text = 0 Then TextBox8.Text = ""
        TextBox9.Text = REPS3
        If TextBox9.Text = 0 Then TextBox9.Text = ""
    End Sub

End Class
