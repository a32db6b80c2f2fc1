' Namespaces
Imports System.Data.SqlServerCe

Partial Public Class Front_Squats_Sheet
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' clrcounter is 1 only right after the clear key has emptied a focused box. Any digit key, or
    ''' focus moving into a box, sets it back to 0, so the clear key wipes all boxes only when it is
    ''' pressed twice in a row.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' savecounter is 1 while PictureBox13_Clicked is saving and 0 otherwise. A click that arrives
    ''' while it is 1 does nothing.
    ''' </summary>
    Dim savecounter As Integer = 0
    ''' <summary>
    ''' Integer copies of the nine boxes. Each digit key refreshes them from the box text, every
    ''' clear zeroes them, and the save rereads all of them.
    ''' </summary>
    Dim textbox1Value, textbox2Value, textbox3Value, textbox4bValue, textbox5Value, textbox6Value, textbox7bValue, textbox8Value, textbox9Value As Integer
    Dim user_name As String
    Dim workout_date As Date
    Dim thisexercise As String
    Dim exSet1, exWeight1, exReps1, exSet2, exWeight2, exReps2, exSet3, exWeight3, exReps3 As Integer
    ''' <summary>
    ''' Counts CheckBox1 changes modulo two: 0 means the next change runs autofill, and 1 means the
    ''' next change clears the sheet. It follows the number of changes, not the checked state, so it
    ''' stays in step only because every change passes through the handler.
    ''' </summary>
    Dim checkboxcounter As Integer = 0
    ''' <summary>
    ''' Filled by autofill from the database rows before they are shown. They are zeroed at the
    ''' start of each autofill, so lines with no row end up blank.
    ''' </summary>
    Dim SET1, WEIGHT1, REPS1, SET2, WEIGHT2, REPS2, SET3, WEIGHT3, REPS3 As Integer

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

	''' <summary>
	''' Entry point. Application.Run shows a new sheet as the main form and returns when that form
	''' closes.
	''' </summary>
	Public Shared Sub Main()
	   System.Windows.Forms.Application.Run(New Front_Squats_Sheet)
	End Sub

   ''' <summary>
   ''' Menu handler. Any wizard window recorded in formTracker is closed and replaced by a fresh
   ''' WorkoutWizard, so only the newest instance stays referenced there, and that instance is
   ''' shown.
   ''' </summary>
   Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
      If formTracker.frmWorkoutWizard Is Nothing Then
		   formTracker.frmWorkoutWizard = New WorkoutWizard
		Else
		   ' The old window is closed before its reference is overwritten, so the replaced wizard
		   ' does not stay open unreferenced.
		   formTracker.frmWorkoutWizard.Close()
		   formTracker.frmWorkoutWizard = New WorkoutWizard
		End If
		formTracker.frmWorkoutWizard.Show()
   End Sub

   ''' <summary>
   ''' Focus goes to TextBox1 at load so that keypad presses go into the first set box without the
   ''' user tapping it first.
   ''' </summary>
   Private Sub Front_Squats_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
   TextBox1.Focus()
   End Sub

   ''' <summary>
   ''' Digit key 1. The nine boxes form three lines of set, weight and reps: TextBox1-3, TextBox4b-6
   ''' and TextBox7b-9, the same grouping the save uses. The digit is appended to whichever box has
   ''' focus, and if no box has focus nothing changes.
   ''' </summary>
   Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
      ' A digit press ends any pending clear, so the next clear press again empties just one box.
      clrcounter = 0
      If TextBox1.Focused Then
         TextBox1.Text = TextBox1.Text & "1"
         ' The text is compared to 10000 as a number. Any append that pushes it past 10000
         ' restarts the box with the digit alone: "1000" becomes "10001", which exceeds 10000, so
         ' the box shows "1". Box values therefore stay between 0 and 10000.
         If TextBox1.Text > 10000 Then
            TextBox1.Text = "1"
         End If
         ' The text is converted to Integer here. It is never empty at this point because a digit
         ' was just appended.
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
      ' The same append, limit and copy steps repeat for each box. Since only one box has focus at
      ' a time, at most one of these nine blocks changes anything.
      If TextBox9.Focused Then
         TextBox9.Text = TextBox9.Text & "1"
         If TextBox9.Text > 10000 Then
            TextBox9.Text = "1"
         End If
         textbox9Value = TextBox9.Text
      End If
   End Sub

   ''' <summary>
   ''' Digit key 2, the same scheme as key 1 with the digit 2.
   ''' </summary>
   Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
      clrcounter = 0
      If TextBox1.Focused Then
         TextBox1.Text = TextBox1.Text & "2"
         ' For example, "5000" & "2" gives "50002", which is over 10000, so the box restarts as
         ' "2". "999" & "2" gives "9992", which is kept.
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
   ''' Digit key 3, the same scheme as key 1 with the digit 3.
   ''' </summary>
   Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
      clrcounter = 0
      If TextBox1.Focused Then
         TextBox1.Text = TextBox1.Text & "3"
         ' "3333" & "3" gives "33333", which resets to "3". A fifth digit therefore restarts the
         ' box unless the result is exactly 10000.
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
   ''' Digit key 4, the same scheme as key 1 with the digit 4.
   ''' </summary>
   Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
      clrcounter = 0
      If TextBox1.Focused Then
         TextBox1.Text = TextBox1.Text & "4"
         ' "1000" & "4" gives "10004", which is over the limit, so the box shows "4" and its value
         ' becomes 4.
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
   ''' Digit key 5. For example, a focused box holding "12" becomes "125", and its Integer copy
   ''' becomes 125.
   ''' </summary>
   Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
      clrcounter = 0
      If TextBox1.Focused Then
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
   ''' Digit key 6. A box showing "9999" becomes "99996", which is over 10000, so it restarts as
   ''' "6".
   ''' </summary>
   Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
      clrcounter = 0
      If TextBox1.Focused Then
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
   ''' Digit key 7. An empty focused box becomes "7" with the value 7, because the comparison sees a
   ''' single digit.
   ''' </summary>
   Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
      clrcounter = 0
      If TextBox1.Focused Then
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
   ''' Digit key 8, appended the same way. For example, "80" becomes "808".
   ''' </summary>
   Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
      clrcounter = 0
      If TextBox1.Focused Then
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
   ''' Digit key 9. The largest four-digit result, "999" &amp; "9" giving "9999", is kept unchanged.
   ''' </summary>
   Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
      clrcounter = 0
      If TextBox1.Focused Then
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
   ''' Digit key 0. This is the only key that can produce a five-digit value that survives: "1000"
   ''' &amp; "0" gives "10000", which is not greater than 10000, so it is kept.
   ''' </summary>
   Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
      clrcounter = 0
      If TextBox1.Focused Then
         TextBox1.Text = TextBox1.Text & "0"
         ' A box holding "0" becomes "00" after another 0. That is not over the limit, so the
         ' leading zeros stay in the text while the Integer copy is 0.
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
   ''' Clear key. A first press empties the focused box and arms clrcounter. A second press in a
   ''' row, with no digit and no focus change in between, empties all nine boxes.
   ''' </summary>
   Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
      ' The full clear is tested before the single-box checks below, so it reacts to the state
      ' left by the previous press.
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
         ' Moving focus to TextBox1 can raise its GotFocus handler, which zeroes clrcounter. If
         ' TextBox1 then has focus, the check below empties it again and sets clrcounter back to
         ' 1, so a further press clears all boxes once more.
         TextBox1.Focus()
      End If
      ' Single-box clear. At most one box has focus, so at most one of these branches runs and
      ' marks a clear as pending.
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
   ''' Focus moving into any box cancels a pending clear, so a clear press in the new box empties
   ''' only that box. The other eight focus handlers do the same.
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
   ''' Next key. It moves focus one box forward in the order 1, 2, 3, 4b, 5, 6, 7b, 8, 9.
   ''' </summary>
   Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
      ' The flag is set once a move is made, so the later checks, which would see the newly
      ' focused box, do not move focus again. Without it, one press would run down the whole
      ' chain.
      Dim textbox1focused As Integer = 0
      If TextBox1.Focused = True And textbox1focused = 0 Then
         TextBox2.Focus()
         textbox1focused = 1
      End If
      If TextBox2.Focused = True And textbox1focused = 0 Then
         TextBox3.Focus()
         textbox1focused = 1
      End If
      If TextBox3.Focused = True And textbox1focused = 0 Then
         TextBox4b.Focus()
         textbox1focused = 1
      End If
      If TextBox4b.Focused = True And textbox1focused = 0 Then
         TextBox5.Focus()
         textbox1focused = 1
      End If
      If TextBox5.Focused = True And textbox1focused = 0 Then
         TextBox6.Focus()
         textbox1focused = 1
      End If
      If TextBox6.Focused = True And textbox1focused = 0 Then
         TextBox7b.Focus()
         textbox1focused = 1
      End If
      If TextBox7b.Focused = True And textbox1focused = 0 Then
         TextBox8.Focus()
         textbox1focused = 1
      End If
      If TextBox8.Focused = True And textbox1focused = 0 Then
         TextBox9.Focus()
         textbox1focused = 1
      End If
      If TextBox9.Focused = True And textbox1focused = 0 Then
         ' Wrap-around case: the last reps box sends focus back to the first set box.
         TextBox1.Focus()
         textbox1focused = 1
      End If
   End Sub

   ''' <summary>
   ''' Save key. It always writes three rows, one per set, dated today, then clears the sheet. A
   ''' failed save is reported and the sheet kept.
   ''' </summary>
   Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
      ' A click while a save is in progress (savecounter = 1) falls straight through to End Sub.
      If savecounter = 0 Then
      savecounter = 1
      ' Blank boxes become "0" so the Integer conversions below do not fail on empty text. These
      ' zeros stay visible if the save then fails.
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
      ' Every box is reread here because autofill fills the boxes without updating these fields;
      ' only the digit keys and clears keep them current.
      textbox1Value = TextBox1.Text
      textbox2Value = TextBox2.Text
      textbox3Value = TextBox3.Text
      textbox4bValue = TextBox4b.Text
      textbox5Value = TextBox5.Text
      textbox6Value = TextBox6.Text
      textbox7bValue = TextBox7b.Text
      textbox8Value = TextBox8.Text
      textbox9Value = TextBox9.Text

      ' Each line becomes one inserted row: TextBox1-3 give row 1, TextBox4b-6 give row 2, and
      ' TextBox7b-9 give row 3.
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

      ' Date.Today has no time part, so every save made on one day carries the same date value.
      ' autofill groups rows by that value.
      workout_date = Date.Today
      Dim answer As MsgBoxResult
      Dim SQLCEcon As SqlCeConnection
      Dim work_date As Date = workout_date
      ' All three rows are written with this fixed user_name and with the exercise name that
      ' autofill also queries by.
      user_name = "xxx"
      thisexercise = "Front Squats"
      SQLCEcon = Nothing
      Try

         'set up the connection and the insert command along with its parameters
         SQLCEcon = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
         ' Three separate commands share one connection, and each gets its own parameter set.
         Dim insertcmd As SqlCeCommand
         Dim insertcmd2 As SqlCeCommand
         Dim insertcmd3 As SqlCeCommand
         insertcmd = SQLCEcon.CreateCommand
         insertcmd2 = SQLCEcon.CreateCommand
         insertcmd3 = SQLCEcon.CreateCommand
         ' The ? markers are bound by position, so the parameters must be added in the same order
         ' as the column list. The names are used only to set the values.
         insertcmd.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
         insertcmd.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
         insertcmd.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
         insertcmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
         insertcmd.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
         insertcmd.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
         insertcmd.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

         insertcmd.Parameters("user_name").Value = user_name
         insertcmd.Parameters("date").Value = workout_date
         insertcmd.Parameters("exercise").Value = thisexercise
         insertcmd.Parameters("set_number").Value = exSet1
         insertcmd.Parameters("weight").Value = exWeight1
         insertcmd.Parameters("reps").Value = exReps1
         ' The connection is opened only here, after the first command is fully set up, and it
         ' stays open for all three inserts.
         SQLCEcon.Open()
         ' Each insert executes on its own. If a later one throws, the rows already inserted
         ' remain in the table, and the sheet keeps its values.
         insertcmd.ExecuteNonQuery()

         insertcmd2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
         insertcmd2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
         insertcmd2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
         insertcmd2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
         insertcmd2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
         insertcmd2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
         insertcmd2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
         insertcmd2.Parameters("user_name").Value = user_name
         insertcmd2.Parameters("date").Value = workout_date
         insertcmd2.Parameters("exercise").Value = thisexercise
         insertcmd2.Parameters("set_number").Value = exSet2
         insertcmd2.Parameters("weight").Value = exWeight2
         insertcmd2.Parameters("reps").Value = exReps2

         ' This runs on the connection opened for the first insert.
         insertcmd2.ExecuteNonQuery()
         insertcmd3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
         insertcmd3.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
         insertcmd3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
         insertcmd3.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
         insertcmd3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
         insertcmd3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
         insertcmd3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
         insertcmd3.Parameters("user_name").Value = user_name
         insertcmd3.Parameters("date").Value = workout_date
         insertcmd3.Parameters("exercise").Value = thisexercise
         insertcmd3.Parameters("set_number").Value = exSet3
         insertcmd3.Parameters("weight").Value = exWeight3
         insertcmd3.Parameters("reps").Value = exReps3

         ' Third row. Once it returns, all three lines are stored.
         insertcmd3.ExecuteNonQuery()

      Catch sqlError As System.Data.SqlServerCe.SqlCeException
         ' Only SqlCeException is handled here. The user is told, savecounter is released so the
         ' key works again, and the sheet keeps its values. Exit Sub skips the success dialog, but
         ' the Finally block still runs first.
         MsgBox("Your " & thisexercise & " sets could not be saved. " & sqlError.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
         savecounter = 0
         Exit Sub
      Finally
         ' The connection is closed both after success and after a handled failure.
         If SQLCEcon.State = ConnectionState.Open Then
            SQLCEcon.Close()
         End If
      End Try


      ' Reached only after all three inserts succeeded. Yes and No both clear the sheet: Yes keeps
      ' the form open, and No hides it.
      answer = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")
         If answer = MsgBoxResult.Yes Then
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
            ' Unchecking CheckBox1 raises CheckStateChanged when it was checked. With
            ' checkboxcounter at 1, that handler clears the boxes again and resets the counter to
            ' 0, which keeps the counter and the box in step.
            CheckBox1.CheckState = System.Windows.Forms.CheckState.Unchecked
            ' Focus returns to the first set box so the keypad can start the next sets.
            TextBox1.Focus()
         End If
         If answer = MsgBoxResult.No Then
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
            CheckBox1.CheckState = System.Windows.Forms.CheckState.Unchecked
            ' Hide leaves the form object and its fields in place for the next time it is shown.
            Me.Hide()
         End If
         ' Released here on the success path; the failure path releases it in the Catch block.
         savecounter = 0
      End If
   End Sub
   ''' <summary>
   ''' Each check-state change alternates between loading the last saved sets and clearing the
   ''' sheet. The first change after start, normally checking the box, loads.
   ''' </summary>
   Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
      If checkboxcounter = 0 Then
         autofill()
         checkboxcounter = checkboxcounter + 1
      Else
         ' Clearing path. It also runs when the save unchecks a checked box.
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
   ''' autofill fills the sheet with the three lines of the last save stored for thisexercise.
   ''' A stored 0 is shown as an empty box.
   ''' </summary>
   Public Sub autofill()

      ' SetNumber counts rows read so far, starting at 1. After the loop it is one more than the
      ' number of rows read.
      Dim SetNumber As Integer = 1
      Dim lastdate As Date
      ' The name is set here because autofill can run before any save has assigned thisexercise.
      thisexercise = "Front Squats"
      ' Boxes are emptied and the fields zeroed first, so any line without a matching row ends up
      ' blank.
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

      Dim SQLCEdbased As SqlCeConnection
      SQLCEdbased = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
      ' The connection is opened outside any Try, so a failure to open or query propagates to the
      ' caller, the CheckStateChanged handler, before checkboxcounter is advanced.
      SQLCEdbased.Open()

      ' The rows are newest date first, then newest row first within a date, so the last save
      ' comes first, its third line first. Fully blank sets are stored as zeros and read too.
      Dim sqlstring As String = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
      sqlstring = sqlstring & "(exercise = ?"
      ' exercise_id is not selected; it is used only to order the rows.
      sqlstring = sqlstring & ")  ORDER BY date DESC,exercise_id DESC"
      Dim SQLCEcmd As SqlCeCommand = New SqlCeCommand(sqlstring, SQLCEdbased)
      ' Uses the same NChar size as the exercise parameter in the save.
      SQLCEcmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
      SQLCEcmd.Parameters("exercise").Value = thisexercise

      Dim SQLCEreader As SqlCeDataReader = SQLCEcmd.ExecuteReader()
      ' Only the first three rows of the newest date are used, the third line of the save first.
      ' If it holds fewer than three rows, the rest stay blank.
      While SQLCEreader.Read()
         ' The first row read fixes lastdate, converted with CDate from the reader's date column.
         If SetNumber = 1 Then lastdate = CDate(SQLCEreader("date"))
         ' Because the rows are sorted newest date first, the first row with another date ends the
         ' read, so older sessions never reach the sheet.
         If CDate(SQLCEreader("date")) <> lastdate Then Exit While
         If SetNumber = 3 Then
            SET1 = SQLCEreader("set_number")
            WEIGHT1 = SQLCEreader("weight")
            REPS1 = SQLCEreader("reps")
         ElseIf SetNumber = 2 Then
            SET2 = SQLCEreader("set_number")
            WEIGHT2 = SQLCEreader("weight")
            REPS2 = SQLCEreader("reps")
         ElseIf SetNumber = 1 Then
            SET3 = SQLCEreader("set_number")
            WEIGHT3 = SQLCEreader("weight")
            REPS3 = SQLCEreader("reps")
         End If
         ' A fourth or later row of the same date matches no branch but is still read and counted.
         ' The loop continues until the date changes or the rows run out.
         SetNumber = SetNumber + 1
      End While
      ' The reader is closed before its connection.
      SQLCEreader.Close()
      SQLCEdbased.Close()

      ' When no row was read, the sheet is treated as having nothing to show.
      If SetNumber = 1 Then
         ' The message is only informational. The code below still runs and leaves all nine boxes
         ' blank because every field is still zero.
         MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
      End If

      ' The Integer becomes text and is then compared as a number to 0, so a zero becomes an empty
      ' box. Because the save stores blank boxes as 0, a box left blank when saving comes back
      ' blank here, and an all-zero set shows as an empty line.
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
