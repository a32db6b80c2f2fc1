''' <summary>
''' Provides a keypad form for entering three rows of set number, weight and reps for seated calf
''' raises, and for storing them in a SQL Server CE database file. Each digit picture appends to
''' whichever of the nine text boxes has focus. A next picture moves focus round the boxes, and a
''' delete picture clears one box or, pressed twice in a row, all of them. The save picture turns
''' blank boxes into zeros and inserts one workout_ppc row per entry row, all dated today, while
''' toggling CheckBox1 alternately loads the newest saved rows for this exercise through autofill
''' and clears the boxes again. The handlers share the integer mirrors of the boxes and three
''' counters, clrcounter, savecounter and checkboxcounter, which track repeated presses, a running
''' save and the checkbox toggle.
''' </summary>
Public Class Seated_Calf_Raises_Sheet
   '====================================================================================================
   ' File: frmSeated_Calf_RaisesSheet.vb ****AUTO FILL ADDED 04/11/07
   '
   ' Nov.15, 2005 - Convert to 2005 version
   ' Feb.16, 2006 - Code added to allow each of Set/Weight/Reps to display up to 4 digits
   '                and added code to avoid entries over 9999
   ' Mar.07,2006  - Changed from SQL to SQLCE
   '
   '====================================================================================================
   ' 
   Private textbox1Value As Integer
   ''' <summary>
   ''' Like textbox1Value above, each of these integer fields mirrors the number shown in one box
   ''' and is kept in step by the digit, delete and save handlers. Boxes form three entry rows,
   ''' TextBox1/2/3, TextBox4b/5/6 and TextBox7b/8/9, each read as set number, weight and reps.
   ''' </summary>
   Private textbox2Value As Integer
   Private textbox3Value As Integer
   Private textbox4bValue As Integer
   Private textbox5Value As Integer
   Private textbox6Value As Integer
   Private textbox7bValue As Integer
   Private textbox8Value As Integer
   Private textbox9Value As Integer
   ''' <summary>
   ''' Set to 1 by a delete press on a focused box. A second delete press while it is still 1 clears
   ''' every box. Any digit press, or any box gaining focus, puts it back to 0, so only two delete
   ''' presses with nothing in between trigger the full clear.
   ''' </summary>
   Private clrcounter As Integer = 0
   ''' <summary>
   ''' Set to 1 while the save handler runs and put back to 0 when the save ends or fails, so that
   ''' another save can start afterwards.
   ''' </summary>
   Private savecounter As Integer = 0
   ''' <summary>
   ''' These three values are written to every inserted row, and the save handler assigns them just
   ''' before it builds its commands.
   ''' </summary>
   Private user_name As String
   Private workout_date As Date
   Private thisexercise As String
   ''' <summary>
   ''' exSetN, exWeightN and exRepsN hold entry row N as integers and are bound to the insert
   ''' command for that row.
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
   ''' Counts CheckStateChanged events modulo 2: at 0 the next change runs autofill, at 1 the next
   ''' change clears the boxes.
   ''' </summary>
   Private checkboxcounter As Integer = 0
   ''' <summary>
   ''' Values read by autofill, which resets them to 0 first.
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
   ''' Builds the form's controls through InitializeComponent; all the fields keep their declared
   ''' starting values, with every counter at 0.
   ''' </summary>
   Public Sub New()
      MyBase.New()

      'This call is required by the Windows Form Designer.
      InitializeComponent()

   End Sub

   ''' <summary>
   ''' Entry point that runs this form as the application's main window until the form is closed.
   ''' </summary>
   Public Shared Sub Main()

      Application.Run(New Seated_Calf_Raises_Sheet)
   End Sub

   ''' <summary>
   ''' Opens the WorkoutWizard form held in frmWorkoutWizard. An existing instance is closed first
   ''' and replaced, so only the newly created one is shown and referenced afterwards.
   ''' </summary>
   Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
      If frmWorkoutWizard Is Nothing Then
         frmWorkoutWizard = New WorkoutWizard
      Else
         frmWorkoutWizard.Close()
         frmWorkoutWizard = New WorkoutWizard
      End If
      frmWorkoutWizard.Show()
   End Sub

   ''' <summary>
   ''' Focus starts on TextBox1 so the first digit tapped lands in the first row's set box.
   ''' </summary>
   Private Sub Seated_Calf_Raises_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      TextBox1.Focus()

   End Sub

   ''' <summary>
   ''' Appends digit 1 to the focused box and updates that box's mirror. Each block tests one box,
   ''' and the digit goes only into a box that reports focus, so the handler relies on focus staying
   ''' on the box while the picture is tapped. Resetting clrcounter first cancels a pending full
   ''' clear.
   ''' </summary>
   Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
      clrcounter = 0
      If TextBox1.Focused = True Then
         TextBox1.Text = TextBox1.Text & "1"
         ' The text is compared as a number: it is kept while it stays at or below 10000, so four
         ' digits fit, and it restarts with just the new digit once a fifth digit pushes it
         ' higher. For example, 9999 followed by 1 gives 99991, which is above 10000, so the box
         ' becomes 1.
         If TextBox1.Text > 10000 Then TextBox1.Text = "1"
         ' The mirror is set only after the size check, so it holds the same number the box shows.
         textbox1Value = TextBox1.Text
      End If
      If TextBox2.Focused = True Then
         TextBox2.Text = TextBox2.Text & "1"
         If TextBox2.Text > 10000 Then TextBox2.Text = "1"
         textbox2Value = TextBox2.Text
      End If
      If TextBox3.Focused = True Then
         TextBox3.Text = TextBox3.Text & "1"
         If TextBox3.Text > 10000 Then TextBox3.Text = "1"
         textbox3Value = TextBox3.Text
      End If
      If TextBox4b.Focused = True Then
         TextBox4b.Text = TextBox4b.Text & "1"
         If TextBox4b.Text > 10000 Then TextBox4b.Text = "1"
         textbox4bValue = TextBox4b.Text
      End If
      If TextBox5.Focused = True Then
         TextBox5.Text = TextBox5.Text & "1"
         If TextBox5.Text > 10000 Then TextBox5.Text = "1"
         textbox5Value = TextBox5.Text
      End If
      If TextBox6.Focused = True Then
         TextBox6.Text = TextBox6.Text & "1"
         If TextBox6.Text > 10000 Then TextBox6.Text = "1"
         textbox6Value = TextBox6.Text
      End If
      If TextBox7b.Focused = True Then
         TextBox7b.Text = TextBox7b.Text & "1"
         If TextBox7b.Text > 10000 Then TextBox7b.Text = "1"
         textbox7bValue = TextBox7b.Text
      End If
      If TextBox8.Focused = True Then
         TextBox8.Text = TextBox8.Text & "1"
         If TextBox8.Text > 10000 Then TextBox8.Text = "1"
         textbox8Value = TextBox8.Text
      End If
      If TextBox9.Focused = True Then
         TextBox9.Text = TextBox9.Text & "1"
         If TextBox9.Text > 10000 Then TextBox9.Text = "1"
         textbox9Value = TextBox9.Text
      End If

   End Sub

   ''' <summary>
   ''' Same as the digit 1 handler, appending 2 instead. For example, 4000 followed by 2 gives
   ''' 40002, which is above 10000, so the box restarts at 2.
   ''' </summary>
   Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
      clrcounter = 0
      If TextBox1.Focused = True Then
         TextBox1.Text = TextBox1.Text & "2"
         If TextBox1.Text > 10000 Then TextBox1.Text = "2"
         textbox1Value = TextBox1.Text
      End If
      If TextBox2.Focused = True Then
         TextBox2.Text = TextBox2.Text & "2"
         If TextBox2.Text > 10000 Then TextBox2.Text = "2"
         textbox2Value = TextBox2.Text
      End If
      If TextBox3.Focused = True Then
         TextBox3.Text = TextBox3.Text & "2"
         If TextBox3.Text > 10000 Then TextBox3.Text = "2"
         textbox3Value = TextBox3.Text
      End If
      If TextBox4b.Focused = True Then
         TextBox4b.Text = TextBox4b.Text & "2"
         If TextBox4b.Text > 10000 Then TextBox4b.Text = "2"
         textbox4bValue = TextBox4b.Text
      End If
      If TextBox5.Focused = True Then
         TextBox5.Text = TextBox5.Text & "2"
         If TextBox5.Text > 10000 Then TextBox5.Text = "2"
         textbox5Value = TextBox5.Text
      End If
      If TextBox6.Focused = True Then
         TextBox6.Text = TextBox6.Text & "2"
         If TextBox6.Text > 10000 Then TextBox6.Text = "2"
         textbox6Value = TextBox6.Text
      End If
      If TextBox7b.Focused = True Then
         TextBox7b.Text = TextBox7b.Text & "2"
         If TextBox7b.Text > 10000 Then TextBox7b.Text = "2"
         textbox7bValue = TextBox7b.Text
      End If
      If TextBox8.Focused = True Then
         TextBox8.Text = TextBox8.Text & "2"
         If TextBox8.Text > 10000 Then TextBox8.Text = "2"
         textbox8Value = TextBox8.Text
      End If
      If TextBox9.Focused = True Then
         TextBox9.Text = TextBox9.Text & "2"
         If TextBox9.Text > 10000 Then TextBox9.Text = "2"
         textbox9Value = TextBox9.Text
      End If

   End Sub

   ''' <summary>
   ''' Same as the digit 1 handler, appending 3; an empty box becomes 3, and 12 becomes 123.
   ''' </summary>
   Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
      clrcounter = 0
      If TextBox1.Focused = True Then
         TextBox1.Text = TextBox1.Text & "3"
         If TextBox1.Text > 10000 Then TextBox1.Text = "3"
         textbox1Value = TextBox1.Text
      End If
      If TextBox2.Focused = True Then
         TextBox2.Text = TextBox2.Text & "3"
         If TextBox2.Text > 10000 Then TextBox2.Text = "3"
         textbox2Value = TextBox2.Text
      End If
      If TextBox3.Focused = True Then
         TextBox3.Text = TextBox3.Text & "3"
         If TextBox3.Text > 10000 Then TextBox3.Text = "3"
         textbox3Value = TextBox3.Text
      End If
      If TextBox4b.Focused = True Then
         TextBox4b.Text = TextBox4b.Text & "3"
         If TextBox4b.Text > 10000 Then TextBox4b.Text = "3"
         textbox4bValue = TextBox4b.Text
      End If
      If TextBox5.Focused = True Then
         TextBox5.Text = TextBox5.Text & "3"
         If TextBox5.Text > 10000 Then TextBox5.Text = "3"
         textbox5Value = TextBox5.Text
      End If
      If TextBox6.Focused = True Then
         TextBox6.Text = TextBox6.Text & "3"
         If TextBox6.Text > 10000 Then TextBox6.Text = "3"
         textbox6Value = TextBox6.Text
      End If
      If TextBox7b.Focused = True Then
         TextBox7b.Text = TextBox7b.Text & "3"
         If TextBox7b.Text > 10000 Then TextBox7b.Text = "3"
         textbox7bValue = TextBox7b.Text
      End If
      If TextBox8.Focused = True Then
         TextBox8.Text = TextBox8.Text & "3"
         If TextBox8.Text > 10000 Then TextBox8.Text = "3"
         textbox8Value = TextBox8.Text
      End If
      If TextBox9.Focused = True Then
         TextBox9.Text = TextBox9.Text & "3"
         If TextBox9.Text > 10000 Then TextBox9.Text = "3"
         textbox9Value = TextBox9.Text
      End If

   End Sub

   ''' <summary>
   ''' Same as the digit 1 handler, appending 4; the mirror follows the text, so after 56 then 4 it
   ''' holds 564.
   ''' </summary>
   Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
      clrcounter = 0
      If TextBox1.Focused = True Then
         TextBox1.Text = TextBox1.Text & "4"
         If TextBox1.Text > 10000 Then TextBox1.Text = "4"
         textbox1Value = TextBox1.Text
      End If
      If TextBox2.Focused = True Then
         TextBox2.Text = TextBox2.Text & "4"
         If TextBox2.Text > 10000 Then TextBox2.Text = "4"
         textbox2Value = TextBox2.Text
      End If
      If TextBox3.Focused = True Then
         TextBox3.Text = TextBox3.Text & "4"
         If TextBox3.Text > 10000 Then TextBox3.Text = "4"
         textbox3Value = TextBox3.Text
      End If
      If TextBox4b.Focused = True Then
         TextBox4b.Text = TextBox4b.Text & "4"
         If TextBox4b.Text > 10000 Then TextBox4b.Text = "4"
         textbox4bValue = TextBox4b.Text
      End If
      If TextBox5.Focused = True Then
         TextBox5.Text = TextBox5.Text & "4"
         If TextBox5.Text > 10000 Then TextBox5.Text = "4"
         textbox5Value = TextBox5.Text
      End If
      If TextBox6.Focused = True Then
         TextBox6.Text = TextBox6.Text & "4"
         If TextBox6.Text > 10000 Then TextBox6.Text = "4"
         textbox6Value = TextBox6.Text
      End If
      If TextBox7b.Focused = True Then
         TextBox7b.Text = TextBox7b.Text & "4"
         If TextBox7b.Text > 10000 Then TextBox7b.Text = "4"
         textbox7bValue = TextBox7b.Text
      End If
      If TextBox8.Focused = True Then
         TextBox8.Text = TextBox8.Text & "4"
         If TextBox8.Text > 10000 Then TextBox8.Text = "4"
         textbox8Value = TextBox8.Text
      End If
      If TextBox9.Focused = True Then
         TextBox9.Text = TextBox9.Text & "4"
         If TextBox9.Text > 10000 Then TextBox9.Text = "4"
         textbox9Value = TextBox9.Text
      End If

   End Sub

   ''' <summary>
   ''' Same as the digit 1 handler, appending 5; any fifth digit pushes the text above 10000, so the
   ''' box restarts at 5.
   ''' </summary>
   Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
      clrcounter = 0
      If TextBox1.Focused = True Then
         TextBox1.Text = TextBox1.Text & "5"
         If TextBox1.Text > 10000 Then TextBox1.Text = "5"
         textbox1Value = TextBox1.Text
      End If
      If TextBox2.Focused = True Then
         TextBox2.Text = TextBox2.Text & "5"
         If TextBox2.Text > 10000 Then TextBox2.Text = "5"
         textbox2Value = TextBox2.Text
      End If
      If TextBox3.Focused = True Then
         TextBox3.Text = TextBox3.Text & "5"
         If TextBox3.Text > 10000 Then TextBox3.Text = "5"
         textbox3Value = TextBox3.Text
      End If
      If TextBox4b.Focused = True Then
         TextBox4b.Text = TextBox4b.Text & "5"
         If TextBox4b.Text > 10000 Then TextBox4b.Text = "5"
         textbox4bValue = TextBox4b.Text
      End If
      If TextBox5.Focused = True Then
         TextBox5.Text = TextBox5.Text & "5"
         If TextBox5.Text > 10000 Then TextBox5.Text = "5"
         textbox5Value = TextBox5.Text
      End If
      If TextBox6.Focused = True Then
         TextBox6.Text = TextBox6.Text & "5"
         If TextBox6.Text > 10000 Then TextBox6.Text = "5"
         textbox6Value = TextBox6.Text
      End If
      If TextBox7b.Focused = True Then
         TextBox7b.Text = TextBox7b.Text & "5"
         If TextBox7b.Text > 10000 Then TextBox7b.Text = "5"
         textbox7bValue = TextBox7b.Text
      End If
      If TextBox8.Focused = True Then
         TextBox8.Text = TextBox8.Text & "5"
         If TextBox8.Text > 10000 Then TextBox8.Text = "5"
         textbox8Value = TextBox8.Text
      End If
      If TextBox9.Focused = True Then
         TextBox9.Text = TextBox9.Text & "5"
         If TextBox9.Text > 10000 Then TextBox9.Text = "5"
         textbox9Value = TextBox9.Text
      End If

   End Sub

   ''' <summary>
   ''' Same as the digit 1 handler, appending 6.
   ''' </summary>
   Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
      clrcounter = 0
      If TextBox1.Focused = True Then
         TextBox1.Text = TextBox1.Text & "6"
         If TextBox1.Text > 10000 Then TextBox1.Text = "6"
         textbox1Value = TextBox1.Text
      End If
      If TextBox2.Focused = True Then
         TextBox2.Text = TextBox2.Text & "6"
         If TextBox2.Text > 10000 Then TextBox2.Text = "6"
         textbox2Value = TextBox2.Text
      End If
      If TextBox3.Focused = True Then
         TextBox3.Text = TextBox3.Text & "6"
         If TextBox3.Text > 10000 Then TextBox3.Text = "6"
         textbox3Value = TextBox3.Text
      End If
      If TextBox4b.Focused = True Then
         TextBox4b.Text = TextBox4b.Text & "6"
         If TextBox4b.Text > 10000 Then TextBox4b.Text = "6"
         textbox4bValue = TextBox4b.Text
      End If
      If TextBox5.Focused = True Then
         TextBox5.Text = TextBox5.Text & "6"
         If TextBox5.Text > 10000 Then TextBox5.Text = "6"
         textbox5Value = TextBox5.Text
      End If
      If TextBox6.Focused = True Then
         TextBox6.Text = TextBox6.Text & "6"
         If TextBox6.Text > 10000 Then TextBox6.Text = "6"
         textbox6Value = TextBox6.Text
      End If
      If TextBox7b.Focused = True Then
         TextBox7b.Text = TextBox7b.Text & "6"
         If TextBox7b.Text > 10000 Then TextBox7b.Text = "6"
         textbox7bValue = TextBox7b.Text
      End If
      If TextBox8.Focused = True Then
         TextBox8.Text = TextBox8.Text & "6"
         If TextBox8.Text > 10000 Then TextBox8.Text = "6"
         textbox8Value = TextBox8.Text
      End If
      If TextBox9.Focused = True Then
         TextBox9.Text = TextBox9.Text & "6"
         If TextBox9.Text > 10000 Then TextBox9.Text = "6"
         textbox9Value = TextBox9.Text
      End If

   End Sub

   ''' <summary>
   ''' Same as the digit 1 handler, appending 7.
   ''' </summary>
   Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
      clrcounter = 0
      If TextBox1.Focused = True Then
         TextBox1.Text = TextBox1.Text & "7"
         If TextBox1.Text > 10000 Then TextBox1.Text = "7"
         textbox1Value = TextBox1.Text
      End If
      If TextBox2.Focused = True Then
         TextBox2.Text = TextBox2.Text & "7"
         If TextBox2.Text > 10000 Then TextBox2.Text = "7"
         textbox2Value = TextBox2.Text
      End If
      If TextBox3.Focused = True Then
         TextBox3.Text = TextBox3.Text & "7"
         If TextBox3.Text > 10000 Then TextBox3.Text = "7"
         textbox3Value = TextBox3.Text
      End If
      If TextBox4b.Focused = True Then
         TextBox4b.Text = TextBox4b.Text & "7"
         If TextBox4b.Text > 10000 Then TextBox4b.Text = "7"
         textbox4bValue = TextBox4b.Text
      End If
      If TextBox5.Focused = True Then
         TextBox5.Text = TextBox5.Text & "7"
         If TextBox5.Text > 10000 Then TextBox5.Text = "7"
         textbox5Value = TextBox5.Text
      End If
      If TextBox6.Focused = True Then
         TextBox6.Text = TextBox6.Text & "7"
         If TextBox6.Text > 10000 Then TextBox6.Text = "7"
         textbox6Value = TextBox6.Text
      End If
      If TextBox7b.Focused = True Then
         TextBox7b.Text = TextBox7b.Text & "7"
         If TextBox7b.Text > 10000 Then TextBox7b.Text = "7"
         textbox7bValue = TextBox7b.Text
      End If
      If TextBox8.Focused = True Then
         TextBox8.Text = TextBox8.Text & "7"
         If TextBox8.Text > 10000 Then TextBox8.Text = "7"
         textbox8Value = TextBox8.Text
      End If
      If TextBox9.Focused = True Then
         TextBox9.Text = TextBox9.Text & "7"
         If TextBox9.Text > 10000 Then TextBox9.Text = "7"
         textbox9Value = TextBox9.Text
      End If

   End Sub

   ''' <summary>
   ''' Same as the digit 1 handler, appending 8.
   ''' </summary>
   Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
      clrcounter = 0
      If TextBox1.Focused = True Then
         TextBox1.Text = TextBox1.Text & "8"
         If TextBox1.Text > 10000 Then TextBox1.Text = "8"
         textbox1Value = TextBox1.Text
      End If
      If TextBox2.Focused = True Then
         TextBox2.Text = TextBox2.Text & "8"
         If TextBox2.Text > 10000 Then TextBox2.Text = "8"
         textbox2Value = TextBox2.Text
      End If
      If TextBox3.Focused = True Then
         TextBox3.Text = TextBox3.Text & "8"
         If TextBox3.Text > 10000 Then TextBox3.Text = "8"
         textbox3Value = TextBox3.Text
      End If
      If TextBox4b.Focused = True Then
         TextBox4b.Text = TextBox4b.Text & "8"
         If TextBox4b.Text > 10000 Then TextBox4b.Text = "8"
         textbox4bValue = TextBox4b.Text
      End If
      If TextBox5.Focused = True Then
         TextBox5.Text = TextBox5.Text & "8"
         If TextBox5.Text > 10000 Then TextBox5.Text = "8"
         textbox5Value = TextBox5.Text
      End If
      If TextBox6.Focused = True Then
         TextBox6.Text = TextBox6.Text & "8"
         If TextBox6.Text > 10000 Then TextBox6.Text = "8"
         textbox6Value = TextBox6.Text
      End If
      If TextBox7b.Focused = True Then
         TextBox7b.Text = TextBox7b.Text & "8"
         If TextBox7b.Text > 10000 Then TextBox7b.Text = "8"
         textbox7bValue = TextBox7b.Text
      End If
      If TextBox8.Focused = True Then
         TextBox8.Text = TextBox8.Text & "8"
         If TextBox8.Text > 10000 Then TextBox8.Text = "8"
         textbox8Value = TextBox8.Text
      End If
      If TextBox9.Focused = True Then
         TextBox9.Text = TextBox9.Text & "8"
         If TextBox9.Text > 10000 Then TextBox9.Text = "8"
         textbox9Value = TextBox9.Text
      End If

   End Sub

   ''' <summary>
   ''' Same as the digit 1 handler, appending 9; 999 followed by 9 gives 9999, which is kept because
   ''' it is not above 10000.
   ''' </summary>
   Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
      clrcounter = 0
      If TextBox1.Focused = True Then
         TextBox1.Text = TextBox1.Text & "9"
         If TextBox1.Text > 10000 Then TextBox1.Text = "9"
         textbox1Value = TextBox1.Text
      End If
      If TextBox2.Focused = True Then
         TextBox2.Text = TextBox2.Text & "9"
         If TextBox2.Text > 10000 Then TextBox2.Text = "9"
         textbox2Value = TextBox2.Text
      End If
      If TextBox3.Focused = True Then
         TextBox3.Text = TextBox3.Text & "9"
         If TextBox3.Text > 10000 Then TextBox3.Text = "9"
         textbox3Value = TextBox3.Text
      End If
      If TextBox4b.Focused = True Then
         TextBox4b.Text = TextBox4b.Text & "9"
         If TextBox4b.Text > 10000 Then TextBox4b.Text = "9"
         textbox4bValue = TextBox4b.Text
      End If
      If TextBox5.Focused = True Then
         TextBox5.Text = TextBox5.Text & "9"
         If TextBox5.Text > 10000 Then TextBox5.Text = "9"
         textbox5Value = TextBox5.Text
      End If
      If TextBox6.Focused = True Then
         TextBox6.Text = TextBox6.Text & "9"
         If TextBox6.Text > 10000 Then TextBox6.Text = "9"
         textbox6Value = TextBox6.Text
      End If
      If TextBox7b.Focused = True Then
         TextBox7b.Text = TextBox7b.Text & "9"
         If TextBox7b.Text > 10000 Then TextBox7b.Text = "9"
         textbox7bValue = TextBox7b.Text
      End If
      If TextBox8.Focused = True Then
         TextBox8.Text = TextBox8.Text & "9"
         If TextBox8.Text > 10000 Then TextBox8.Text = "9"
         textbox8Value = TextBox8.Text
      End If
      If TextBox9.Focused = True Then
         TextBox9.Text = TextBox9.Text & "9"
         If TextBox9.Text > 10000 Then TextBox9.Text = "9"
         textbox9Value = TextBox9.Text
      End If

   End Sub

   ''' <summary>
   ''' Same as the digit 1 handler, appending 0. For example, 250 followed by 0 gives 2500, and 2500
   ''' followed by 0 gives 25000, which is above 10000, so the box restarts at 0.
   ''' </summary>
   Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
      clrcounter = 0
      If TextBox1.Focused = True Then
         TextBox1.Text = TextBox1.Text & "0"
         If TextBox1.Text > 10000 Then TextBox1.Text = "0"
         textbox1Value = TextBox1.Text
      End If
      If TextBox2.Focused = True Then
         TextBox2.Text = TextBox2.Text & "0"
         If TextBox2.Text > 10000 Then TextBox2.Text = "0"
         textbox2Value = TextBox2.Text
      End If
      If TextBox3.Focused = True Then
         TextBox3.Text = TextBox3.Text & "0"
         If TextBox3.Text > 10000 Then TextBox3.Text = "0"
         textbox3Value = TextBox3.Text
      End If
      If TextBox4b.Focused = True Then
         TextBox4b.Text = TextBox4b.Text & "0"
         If TextBox4b.Text > 10000 Then TextBox4b.Text = "0"
         textbox4bValue = TextBox4b.Text
      End If
      If TextBox5.Focused = True Then
         TextBox5.Text = TextBox5.Text & "0"
         If TextBox5.Text > 10000 Then TextBox5.Text = "0"
         textbox5Value = TextBox5.Text
      End If
      If TextBox6.Focused = True Then
         TextBox6.Text = TextBox6.Text & "0"
         If TextBox6.Text > 10000 Then TextBox6.Text = "0"
         textbox6Value = TextBox6.Text
      End If
      If TextBox7b.Focused = True Then
         TextBox7b.Text = TextBox7b.Text & "0"
         If TextBox7b.Text > 10000 Then TextBox7b.Text = "0"
         textbox7bValue = TextBox7b.Text
      End If
      If TextBox8.Focused = True Then
         TextBox8.Text = TextBox8.Text & "0"
         If TextBox8.Text > 10000 Then TextBox8.Text = "0"
         textbox8Value = TextBox8.Text
      End If
      If TextBox9.Focused = True Then
         TextBox9.Text = TextBox9.Text & "0"
         If TextBox9.Text > 10000 Then TextBox9.Text = "0"
         textbox9Value = TextBox9.Text
      End If

   End Sub

   ''' <summary>
   ''' If the previous press armed clrcounter, this press first empties all nine boxes, zeroes their
   ''' mirrors and sends focus to TextBox1. Either way the per-box checks below then clear whichever
   ''' box is focused.
   ''' </summary>
   Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
      ' delete button
      If clrcounter = 1 Then
         TextBox1.Text = "" : textbox1Value = 0
         TextBox2.Text = "" : textbox2Value = 0
         TextBox3.Text = "" : textbox3Value = 0
         TextBox4b.Text = "" : textbox4bValue = 0
         TextBox5.Text = "" : textbox5Value = 0
         TextBox6.Text = "" : textbox6Value = 0
         TextBox7b.Text = "" : textbox7bValue = 0
         TextBox8.Text = "" : textbox8Value = 0
         TextBox9.Text = "" : textbox9Value = 0
         clrcounter = 0
         TextBox1.Focus()
      End If

      ' Only the focused box is emptied. Its mirror goes to 0 to match the empty text, and
      ' clrcounter is set to 1 so that a second press in a row clears everything.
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
   ''' Moving focus to a box cancels a pending full clear, so a delete on one box followed by a
   ''' delete on another clears only the second box.
   ''' </summary>
   Private Sub TextBox1_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
      clrcounter = 0
   End Sub

   ''' <summary>
   ''' Same reset when TextBox2 gains focus.
   ''' </summary>
   Private Sub TextBox2_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus
      clrcounter = 0
   End Sub

   ''' <summary>
   ''' Same reset when TextBox3 gains focus.
   ''' </summary>
   Private Sub TextBox3_focued(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.GotFocus
      clrcounter = 0
   End Sub

   ''' <summary>
   ''' Same reset when TextBox4b gains focus, which includes arriving there through the next
   ''' picture.
   ''' </summary>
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
   ''' <summary>
   ''' Same reset when TextBox8 gains focus.
   ''' </summary>
   Private Sub TextBox8_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox8.GotFocus
      clrcounter = 0
   End Sub

   ''' <summary>
   ''' Same reset when TextBox9 gains focus.
   ''' </summary>
   Private Sub TextBox9_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox9.GotFocus
      clrcounter = 0
   End Sub

   ''' <summary>
   ''' Moves focus to the next box in the order 1, 2, 3, 4b, 5, 6, 7b, 8, 9, wrapping from 9 back to
   ''' 1. loopCTR limits each tap to one move: without it, focusing TextBox2 would make the very
   ''' next check see TextBox2 focused and move on again, carrying focus down the whole list.
   ''' </summary>
   Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
      Dim loopCTR As Integer = 0
      If TextBox1.Focused = True And loopCTR = 0 Then
         TextBox2.Focus()
         loopCTR = 1
      End If
      If TextBox2.Focused = True And loopCTR = 0 Then
         TextBox3.Focus()
         loopCTR = 1
      End If

      If TextBox3.Focused = True And loopCTR = 0 Then
         TextBox4b.Focus()
         loopCTR = 1
      End If
      If TextBox4b.Focused = True And loopCTR = 0 Then
         TextBox5.Focus()
         loopCTR = 1
      End If
      If TextBox5.Focused = True And loopCTR = 0 Then
         TextBox6.Focus()
         loopCTR = 1
      End If
      If TextBox6.Focused = True And loopCTR = 0 Then
         TextBox7b.Focus()
         loopCTR = 1
      End If
      If TextBox7b.Focused = True And loopCTR = 0 Then
         TextBox8.Focus()
         loopCTR = 1
      End If
      If TextBox8.Focused = True And loopCTR = 0 Then
         TextBox9.Focus()
         loopCTR = 1
      End If
      ' The wrap from TextBox9 to TextBox1 is tested last, so it fires only when no earlier block
      ' has already moved focus.
      If TextBox9.Focused = True And loopCTR = 0 Then
         TextBox1.Focus()
         loopCTR = 1
      End If
   End Sub

   ''' <summary>
   ''' Writes the three entry rows to workout_ppc and then asks whether more sets follow. Either
   ''' answer clears the boxes and unticks CheckBox1. Yes keeps the form open with focus on
   ''' TextBox1, and No hides it.
   ''' </summary>
   Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
      ' Saves set-weight-reps pairs to database

      'ensure that the save routine can only be entered once
      If savecounter <> 0 Then Exit Sub
      savecounter = 1

      ' Blank boxes become "0" so the conversions to Integer below always have a number to read,
      ' and an unused row is therefore saved as set 0, weight 0, reps 0.
      If TextBox1.Text = "" Then TextBox1.Text = 0
      If TextBox2.Text = "" Then TextBox2.Text = 0
      If TextBox3.Text = "" Then TextBox3.Text = 0
      If TextBox4b.Text = "" Then TextBox4b.Text = 0
      If TextBox5.Text = "" Then TextBox5.Text = 0
      If TextBox6.Text = "" Then TextBox6.Text = 0
      If TextBox7b.Text = "" Then TextBox7b.Text = 0
      If TextBox8.Text = "" Then TextBox8.Text = 0
      If TextBox9.Text = "" Then TextBox9.Text = 0

      '---------------------------------
      textbox1Value = TextBox1.Text
      ' As with TextBox1 just above, each mirror is refreshed from its box here. Values that
      ' autofill placed in the boxes, which it does not copy into the mirrors, therefore still
      ' reach the database.
      textbox2Value = TextBox2.Text
      textbox3Value = TextBox3.Text
      textbox4bValue = TextBox4b.Text
      textbox5Value = TextBox5.Text
      textbox6Value = TextBox6.Text
      textbox7bValue = TextBox7b.Text
      textbox8Value = TextBox8.Text
      textbox9Value = TextBox9.Text

      ' Entry row 1 comes from TextBox1/2/3, row 2 from TextBox4b/5/6 and row 3 from
      ' TextBox7b/8/9, each as set number, weight and reps.
      exSet1 = textbox1Value
      exWeight1 = textbox2Value
      exReps1 = textbox3Value
      exSet2 = textbox4bValue
      exWeight2 = textbox5Value
      exReps2 = textbox6Value
      exSet3 = textbox7bValue
      exWeight3 = textbox8Value
      exReps3 = textbox9Value
      '----------------------------------

      exSet1 = textbox1Value
      exWeight1 = textbox2Value
      exReps1 = textbox3Value
      exSet2 = textbox4bValue
      exWeight2 = textbox5Value
      exReps2 = textbox6Value
      exSet3 = textbox7bValue
      exWeight3 = textbox8Value
      exReps3 = textbox9Value
      ' Date.Today carries no time of day, so every save made on one day has the same date.
      ' Autofill cannot tell those saves apart by date and orders them only by exercise_id.
      workout_date = Date.Today

      ' Every row is stored under this same fixed user name; autofill does not filter on user
      ' name.
      user_name = "xxx"

      ' Must match the name autofill queries with, since saved rows are found by exercise text
      ' alone.
      thisexercise = "Seated Calf Raises"

      Dim connection As SqlServerCe.SqlCeConnection = Nothing
      Try
         ' Opens the database file from a fixed path on the device, the same file that autofill
         ' reads.
         connection = New SqlServerCe.SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")

         ' The three commands share one connection, and each gets its own parameter set for one
         ' entry row.
         Dim command As SqlServerCe.SqlCeCommand = connection.CreateCommand()
         Dim command2 As SqlServerCe.SqlCeCommand = connection.CreateCommand()
         Dim command3 As SqlServerCe.SqlCeCommand = connection.CreateCommand()
         ' The ? placeholders are positional, so the parameters must be added in the column order
         ' user_name, date, exercise, set_number, weight, reps.
         command.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
         command.Parameters.Add(New SqlServerCe.SqlCeParameter("user_name", SqlDbType.NChar, 30))
         command.Parameters.Add(New SqlServerCe.SqlCeParameter("date", SqlDbType.DateTime))
         command.Parameters.Add(New SqlServerCe.SqlCeParameter("exercise", SqlDbType.NChar, 35))
         command.Parameters.Add(New SqlServerCe.SqlCeParameter("set_number", SqlDbType.Int))
         command.Parameters.Add(New SqlServerCe.SqlCeParameter("weight", SqlDbType.Int))
         command.Parameters.Add(New SqlServerCe.SqlCeParameter("reps", SqlDbType.Int))
         command.Parameters("user_name").Value = user_name
         command.Parameters("date").Value = workout_date
         command.Parameters("exercise").Value = thisexercise
         command.Parameters("set_number").Value = exSet1
         command.Parameters("weight").Value = exWeight1
         command.Parameters("reps").Value = exReps1
         ' The connection is opened only after the first command is built, and command2 and
         ' command3 later run on that same open connection.
         connection.Open()
         ' Each insert commits on its own, so if a later insert throws, the rows already inserted
         ' stay in the table.
         command.ExecuteNonQuery()

         command2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
         command2.Parameters.Add(New SqlServerCe.SqlCeParameter("user_name", SqlDbType.NChar, 30))
         command2.Parameters.Add(New SqlServerCe.SqlCeParameter("date", SqlDbType.DateTime))
         command2.Parameters.Add(New SqlServerCe.SqlCeParameter("exercise", SqlDbType.NChar, 35))
         command2.Parameters.Add(New SqlServerCe.SqlCeParameter("set_number", SqlDbType.Int))
         command2.Parameters.Add(New SqlServerCe.SqlCeParameter("weight", SqlDbType.Int))
         command2.Parameters.Add(New SqlServerCe.SqlCeParameter("reps", SqlDbType.Int))
         command2.Parameters("user_name").Value = user_name
         command2.Parameters("date").Value = workout_date
         command2.Parameters("exercise").Value = thisexercise
         command2.Parameters("set_number").Value = exSet2
         command2.Parameters("weight").Value = exWeight2
         command2.Parameters("reps").Value = exReps2
         ' Row 2 is inserted between rows 1 and 3. Autofill reads rows newest first and maps the
         ' first row read to entry row 3, so this insert order decides where each row lands when
         ' it is loaded back.
         command2.ExecuteNonQuery()

         command3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
         command3.Parameters.Add(New SqlServerCe.SqlCeParameter("user_name", SqlDbType.NChar, 30))
         command3.Parameters.Add(New SqlServerCe.SqlCeParameter("date", SqlDbType.DateTime))
         command3.Parameters.Add(New SqlServerCe.SqlCeParameter("exercise", SqlDbType.NChar, 35))
         command3.Parameters.Add(New SqlServerCe.SqlCeParameter("set_number", SqlDbType.Int))
         command3.Parameters.Add(New SqlServerCe.SqlCeParameter("weight", SqlDbType.Int))
         command3.Parameters.Add(New SqlServerCe.SqlCeParameter("reps", SqlDbType.Int))
         command3.Parameters("user_name").Value = user_name
         command3.Parameters("date").Value = workout_date
         command3.Parameters("exercise").Value = thisexercise
         command3.Parameters("set_number").Value = exSet3
         command3.Parameters("weight").Value = exWeight3
         command3.Parameters("reps").Value = exReps3
         ' Row 3 is inserted last, so autofill reads it first and puts it back into TextBox7b/8/9.
         command3.ExecuteNonQuery()

      Catch ex As SqlServerCe.SqlCeException
         ' Only SqlCeException is caught. The message names the exercise, and savecounter returns
         ' to 0 so that save can be tapped again. The boxes keep their values, with zeros now in
         ' place of blanks, and Exit Sub skips the prompt while Finally still runs.
         MsgBox("Your " & thisexercise & " sets could not be saved. " & ex.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
         savecounter = 0
         Exit Sub
      Finally
         ' Runs after success and after the caught error alike, and closes the connection only if
         ' it was actually opened.
         If connection.State = ConnectionState.Open Then
            connection.Close()
         End If
      End Try

      Dim result As MsgBoxResult
      ' Both answers clear all nine boxes and their mirrors and untick CheckBox1, so the next
      ' entry, autofill or save starts from empty boxes.
      result = MsgBox("Your " & thisexercise & " sets have been saved." & " " & "Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")
      If result = MsgBoxResult.Yes Then
         TextBox1.Text = "" : textbox1Value = 0
         TextBox2.Text = "" : textbox2Value = 0
         TextBox3.Text = "" : textbox3Value = 0
         TextBox4b.Text = "" : textbox4bValue = 0
         TextBox5.Text = "" : textbox5Value = 0
         TextBox6.Text = "" : textbox6Value = 0
         TextBox7b.Text = "" : textbox7bValue = 0
         TextBox8.Text = "" : textbox8Value = 0
         TextBox9.Text = "" : textbox9Value = 0
         ' Unticking raises CheckStateChanged only when the box was ticked. That run finds
         ' checkboxcounter at 1, takes the clearing branch and puts the counter back to 0, so it
         ' stays in step with the box.
         CheckBox1.CheckState = CheckState.Unchecked
         TextBox1.Focus()
      End If
      If result = MsgBoxResult.No Then
         TextBox1.Text = "" : textbox1Value = 0
         TextBox2.Text = "" : textbox2Value = 0
         TextBox3.Text = "" : textbox3Value = 0
         TextBox4b.Text = "" : textbox4bValue = 0
         TextBox5.Text = "" : textbox5Value = 0
         TextBox6.Text = "" : textbox6Value = 0
         TextBox7b.Text = "" : textbox7bValue = 0
         TextBox8.Text = "" : textbox8Value = 0
         TextBox9.Text = "" : textbox9Value = 0
         CheckBox1.CheckState = CheckState.Unchecked
         ' No hides the form rather than closing it, so this instance and its fields remain in
         ' place if it is shown again.
         Me.Hide()

      End If
      ' Reached only after the three inserts succeed, whichever answer was given.
      savecounter = 0
   End Sub

   ''' <summary>
   ''' Alternates on every check-state change: with checkboxcounter at 0 it loads the last saved
   ''' rows, and otherwise it clears all boxes and returns focus to TextBox1. The counter picks the
   ''' branch, not the CheckState value, so the branch follows the number of changes rather than
   ''' whether the box is ticked.
   ''' </summary>
   Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
      'retrieves the last workout performed involving this exercise and auto fills puts the data into the textboxes
      If checkboxcounter = 0 Then
         autofill()
         checkboxcounter = checkboxcounter + 1
      Else
         TextBox1.Text = "" : textbox1Value = 0
         TextBox2.Text = "" : textbox2Value = 0
         TextBox3.Text = "" : textbox3Value = 0
         TextBox4b.Text = "" : textbox4bValue = 0
         TextBox5.Text = "" : textbox5Value = 0
         TextBox6.Text = "" : textbox6Value = 0
         TextBox7b.Text = "" : textbox7bValue = 0
         TextBox8.Text = "" : textbox8Value = 0
         TextBox9.Text = "" : textbox9Value = 0
         TextBox1.Focus()
         checkboxcounter = 0
      End If
   End Sub

   ''' <summary>
   ''' Loads the three lines of the last save for this exercise into the nine boxes, in row order.
   ''' </summary>
   Sub autofill()
      'retrieves the last-performed workout that contains this exercise and puts it in the textboxes

      Dim reccntr As Integer = 1 'counter so application knows which variables to fill with the data retrieved
      ' Takes the date of the first row read, and any later row with a different date ends the
      ' read loop.
      Dim lastDate As Date
      thisexercise = "Seated Calf Raises"
      ' The nine values are zeroed and the boxes emptied before the query, so rows that are not
      ' found show as empty boxes rather than as values from an earlier load.
      SET1 = 0 : WEIGHT1 = 0 : REPS1 = 0
      SET2 = 0 : WEIGHT2 = 0 : REPS2 = 0
      SET3 = 0 : WEIGHT3 = 0 : REPS3 = 0
      TextBox1.Text = "" : TextBox2.Text = "" : TextBox3.Text = ""
      TextBox4b.Text = "" : TextBox5.Text = "" : TextBox6.Text = ""
      TextBox7b.Text = "" : TextBox8.Text = "" : TextBox9.Text = ""

      ' Opens the same database file that the save handler writes to.
      Dim connection As New SqlServerCe.SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
      connection.Open()

      Dim command As SqlServerCe.SqlCeCommand
      Dim dataReader As SqlServerCe.SqlCeDataReader

      Dim sql As String

      ' Only the first three rows are used. Rows come newest date first, then newest row first. A
      ' blank set saved as zeros is read too. For example, if sets 1 and 2 were saved with a blank
      ' third row, the rows come back as (0,0,0), (2,..), (1,..), filling rows 3, 2 and 1. If
      ' the newest date holds fewer than three rows, the rest stay empty.
      sql = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
      ' The exercise name is passed as a parameter of the same NChar length, 35, that the save
      ' handler uses for that column.
      sql = sql & "(exercise = ?"
      sql = sql & ")  ORDER BY date DESC,exercise_id DESC"
      command = New SqlServerCe.SqlCeCommand(sql, connection)
      command.Parameters.Add(New SqlServerCe.SqlCeParameter("exercise", SqlDbType.NChar, 35))
      command.Parameters("exercise").Value = thisexercise
      dataReader = command.ExecuteReader()

      ' Rows after the third are read and ignored; reading stops at the first row of an older date.
      While dataReader.Read()
         ' The first row read fixes lastDate, so only rows sharing the newest date can fill the
         ' boxes.
         If reccntr = 1 Then lastDate = dataReader("date")
         If dataReader("date") <> lastDate Then Exit While
         ' A reccntr of 1, 2 or 3 fills entry row 3, 2 or 1, reversing the newest-first order. For
         ' example, a save whose rows hold sets 1, 2 and 3 reads back as 3, 2, 1, landing each set
         ' in the row it was typed into.
         If reccntr = 3 Then
            SET1 = dataReader("set_number")
            WEIGHT1 = dataReader("weight")
            REPS1 = dataReader("reps")
         ElseIf reccntr = 2 Then
            SET2 = dataReader("set_number")
            WEIGHT2 = dataReader("weight")
            REPS2 = dataReader("reps")
         ElseIf reccntr = 1 Then
            SET3 = dataReader("set_number")
            WEIGHT3 = dataReader("weight")
            REPS3 = dataReader("reps")
         End If
         ' Every row of the newest date is counted, including those past the third, so after the
         ' loop reccntr is one more than the number of rows read with that date.
         reccntr = reccntr + 1
      End While

      ' The reader is closed before its connection, and both are closed before any message box
      ' appears.
      dataReader.Close()
      connection.Close()

      ' reccntr is still 1 when no row was read.
      If reccntr = 1 Then
         ' With no matching row every value is still 0, so after this message all nine boxes end
         ' up empty.
         MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
      End If

      'populate the text boxes with the data
      TextBox1.Text = SET1
      ' A value of 0 is shown as an empty box, so a saved blank row comes back blank, and so does
      ' a 0 that was typed on purpose.
      If TextBox1.Text = 0 Then TextBox1.Text = ""
      TextBox2.Text = WEIGHT1
      If TextBox2.Text = 0 Then TextBox2.Text = ""
      TextBox3.Text = REPS1
      If TextBox3.Text = 0 Then TextBox3.Text = ""

      ' Row 2 takes SET2, WEIGHT2 and REPS2 the same way, filled from the second row read.
      TextBox4b.Text = SET2
      If TextBox4b.Text = 0 Then TextBox4b.Text = ""
      TextBox5.Text = WEIGHT2
      If TextBox5.Text = 0 Then TextBox5.Text = ""
      TextBox6.Text = REPS2
      If TextBox6.Text = 0 Then TextBox6.Text = ""

      ' Row 3 takes SET3, WEIGHT3 and REPS3, filled from the first row read, which is the last row
      ' inserted.
      TextBox7b.Text = SET3
      If TextBox7b.Text = 0 Then TextBox7b.Text = ""
      TextBox8.Text = WEIGHT3
      If TextBox8.Text = 0 Then TextBox8.Text = ""
      TextBox9.Text = REPS3
      If TextBox9.Text = 0 Then TextBox9.Text = ""

   End Sub 'autofill
End Class
