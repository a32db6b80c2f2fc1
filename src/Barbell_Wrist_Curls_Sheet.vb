' Lets a user enter three lines of set, weight and reps for one exercise through an on-screen
' keypad, save them to a local SQL Server Compact database, and refill the boxes from the latest
' saved day. Picture boxes act as keys: the digit keys append to whichever of the nine text boxes
' has focus, one key steps focus through the boxes, and one key clears them. Three counters carry
' state between events: clrcounter arms a clear-all on a second clear press, savecounter blocks a
' second save while one runs, and checkboxcounter makes the check box alternate between autofill
' and clearing. Saving writes three rows to workout_ppc, and autofill reads them back in reverse
' insert order.
Imports System.ComponentModel
Imports System.Data.SqlServerCe
Imports System.Resources

''' <summary>
''' Both the keypad form and the application's entry point, through the shared Main below.
''' </summary>
Public Class Barbell_Wrist_Curls_Sheet

  ''' <summary>
  ''' Running Integer copies of the nine boxes' text, updated by each digit key and reset to 0 by
  ''' the clear paths. The save handler does not trust them and rereads every box before saving.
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
    ''' A value of 1 means the last clear press emptied a single box, so the next clear press
    ''' empties all nine. Any digit key, or any box gaining focus, sets it back to 0.
    ''' </summary>
    Private clrcounter As Integer = 0
    ''' <summary>
    ''' Holds 1 while a save is running; the save handler ignores clicks until it is back at 0. It
    ''' returns to 0 after a successful save or after a caught SqlCeException.
    ''' </summary>
    Private savecounter As Integer = 0
    Private user_name As String
    Private workout_date As Date
    Private thisexercise As String
    ''' <summary>
    ''' Values bound to the three insert commands, one set, weight and reps triple per saved row.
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
    ''' Alternates between 0 and 1 and decides whether a check box change autofills or clears. It
    ''' tracks the number of changes, not the box's actual checked state.
    ''' </summary>
    Private checkboxcounter As Integer = 0
    ''' <summary>
    ''' Filled by autofill from the newest day's rows. SET1 to REPS1 receive the third row read, and
    ''' SET3 to REPS3 receive the first.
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

  Public Sub New()
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()

    'Add any initialization after the InitializeComponent() call

  End Sub

  ''' <summary>
  ''' Runs this form as the application's main form; Application.Run returns when it closes.
  ''' </summary>
  Public Shared Sub Main()
    Application.Run(New Barbell_Wrist_Curls_Sheet())
  End Sub

  ''' <summary>
  ''' Keeps a single WorkoutWizard in formTracker.frmWorkoutWizard. An existing one is closed and
  ''' replaced, so each click shows a fresh instance instead of the old one.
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
  ''' Starting focus on TextBox1 gives the keypad a target; with no box focused, the digit keys
  ''' change nothing.
  ''' </summary>
  Private Sub Barbell_Wrist_Curls_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    TextBox1.Focus()
  End Sub
  ''' <summary>
  ''' Digit key 1. It relies on focus staying in the text box when the picture box is clicked. Only
  ''' one control can hold focus, so at most one of the nine blocks below runs. Any digit press also
  ''' disarms the clear-all.
  ''' </summary>
  Private Sub PictureBox1_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
    clrcounter = 0
    If TextBox1.Focused Then
      ' With two strings, + concatenates, so the digit is appended: "12" becomes "121".
      TextBox1.Text = TextBox1.Text + "1"
      ' The text is converted to a number for this comparison. Going past 10000 restarts the box
      ' at the new digit. For example, "1000" + "0" gives 10000 and is kept, but "10000" + "1"
      ' gives 100001, which is replaced by "1". So a box never shows more than 10000.
      If TextBox1.Text > 10000 Then
        TextBox1.Text = "1"
      End If

      ' Implicit String-to-Integer conversion. The text here is always a non-empty run of digits
      ' no greater than 10000.
      textbox1Value = TextBox1.Text
    End If
    If TextBox2.Focused Then
      TextBox2.Text = TextBox2.Text + "1"
      If TextBox2.Text > 10000 Then
        TextBox2.Text = "1"
      End If

      textbox2Value = TextBox2.Text

    End If

    If TextBox3.Focused Then

      TextBox3.Text = TextBox3.Text + "1"
      If TextBox3.Text > 10000 Then
        TextBox3.Text = "1"
      End If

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
  ''' Digit key 2, the same pattern as key 1 with "2" appended, or "2" alone after an overflow.
  ''' </summary>
  Private Sub PictureBox2_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
    clrcounter = 0
    If TextBox1.Focused Then

      TextBox1.Text = TextBox1.Text + "2"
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

      textbox2Value = TextBox2.Text

    End If

    If TextBox3.Focused Then

      TextBox3.Text = TextBox3.Text + "2"
      If TextBox3.Text > 10000 Then
        TextBox3.Text = "2"
      End If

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
  ''' Digit key 3; for example, "9999" + "3" gives 99993, which is over the limit, so the box
  ''' restarts as "3".
  ''' </summary>
  Private Sub PictureBox3_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
    clrcounter = 0
    If TextBox1.Focused Then

      TextBox1.Text = TextBox1.Text + "3"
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
  ''' Digit key 4, same append-and-limit pattern.
  ''' </summary>
  Private Sub PictureBox4_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
    clrcounter = 0
    If TextBox1.Focused Then

      TextBox1.Text = TextBox1.Text + "4"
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
  ''' Digit key 5, same append-and-limit pattern.
  ''' </summary>
  Private Sub PictureBox5_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
    clrcounter = 0
    If TextBox1.Focused Then

      TextBox1.Text = TextBox1.Text + "5"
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
  ''' Digit key 6, same append-and-limit pattern.
  ''' </summary>
  Private Sub PictureBox6_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
    clrcounter = 0
    If TextBox1.Focused Then

      TextBox1.Text = TextBox1.Text + "6"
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
  ''' Digit key 7, same append-and-limit pattern.
  ''' </summary>
  Private Sub PictureBox7_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
    clrcounter = 0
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
  ''' Digit key 8, same append-and-limit pattern.
  ''' </summary>
  Private Sub PictureBox8_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
    clrcounter = 0
    If TextBox1.Focused Then

      TextBox1.Text = TextBox1.Text + "8"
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
  ''' Digit key 9, same append-and-limit pattern.
  ''' </summary>
  Private Sub PictureBox9_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
    clrcounter = 0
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

      textbox9Value = TextBox9.Text

    End If

  End Sub


  ''' <summary>
  ''' Digit key 0. Pressed in an empty box it gives "0". On overflow the box shows "0" rather than a
  ''' leading digit: "10000" + "0" is 100000, so the box becomes "0".
  ''' </summary>
  Private Sub PictureBox10_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
    clrcounter = 0
    If TextBox1.Focused Then

      TextBox1.Text = TextBox1.Text + "0"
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
  ''' Clear key. When the previous press was also a clear press, with no digit key or focus change
  ''' in between (clrcounter = 1), it empties all nine boxes. Otherwise it empties only the focused
  ''' box and arms clrcounter.
  ''' </summary>
  Private Sub PictureBox12_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
    If clrcounter = 1 Then

      TextBox1.Text = ""
      ' Each box's Integer copy is zeroed together with its text, so the copies stay in step with
      ' the empty boxes.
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
      ' Focus returns to the first box. The per-box checks below still run afterwards, so if
      ' TextBox1 now has focus it is cleared again (it is already empty) and clrcounter goes back
      ' to 1.
      TextBox1.Focus()

    End If

    ' Single-box clear. The 1 left in clrcounter lets the next consecutive clear press empty every
    ' box.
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
  ''' Moving into any box disarms the clear-all, so two clear presses only empty every box if focus
  ''' stayed in one box between them.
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

  ''' <summary>
  ''' The last of the nine GotFocus handlers, each of which does the same reset.
  ''' </summary>
  Private Sub TextBox9_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox9.GotFocus

    clrcounter = 0

  End Sub

  ''' <summary>
  ''' Next-box key. It moves focus one step along 1, 2, 3, 4b, 5, 6, 7b, 8, 9 and wraps from 9 back
  ''' to 1.
  ''' </summary>
  Private Sub PictureBox11_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
    Dim cr As Integer = 0  ' Guards against multiple cursor jumps

    If TextBox1.Focused And cr = 0 Then
      ' Focus moves at once, so without the cr check the next test would see TextBox2 focused and
      ' step again. Starting from TextBox1, the chain would run through every box and end back on
      ' TextBox1.
      TextBox2.Focus()
      cr = 1
    End If

    If TextBox2.Focused And cr = 0 Then
      TextBox3.Focus()
      cr = 1
    End If

    If TextBox3.Focused And cr = 0 Then
      TextBox4b.Focus()
      cr = 1
    End If

    If TextBox4b.Focused And cr = 0 Then
      TextBox5.Focus()
      cr = 1
    End If

    If TextBox5.Focused And cr = 0 Then
      TextBox6.Focus()
      cr = 1
    End If

    If TextBox6.Focused And cr = 0 Then
      TextBox7b.Focus()
      cr = 1
    End If

    If TextBox7b.Focused And cr = 0 Then
      TextBox8.Focus()
      cr = 1
    End If

    If TextBox8.Focused And cr = 0 Then
      TextBox9.Focus()
      cr = 1
    End If

    ' Wraps around: the last box hands focus back to the first.
    If TextBox9.Focused And cr = 0 Then
      TextBox1.Focus()
      cr = 1
    End If

  End Sub

  Private Sub PictureBox13_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
    'if savecounter is zero, it means saving is finished
    If savecounter = 0 Then
      'setting savecounter to 1 will keep the save process from starting until this save process is complete
      savecounter = 1
      ' Blank boxes become "0" so every conversion below has a number to read. As a result, a line
      ' left empty is saved as a row of zeros.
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
      ' Values are read back from Text, not from the running copies, so values placed by autofill
      ' are saved too.
      textbox1Value = TextBox1.Text
      textbox2Value = TextBox2.Text
      textbox3Value = TextBox3.Text
      textbox4bValue = TextBox4b.Text
      textbox5Value = TextBox5.Text
      textbox6Value = TextBox6.Text
      textbox7bValue = TextBox7b.Text
      textbox8Value = TextBox8.Text
      textbox9Value = TextBox9.Text
      ' The boxes map to the three rows in groups of three. TextBox1, 2 and 3 give the first row's
      ' set, weight and reps; 4b, 5 and 6 give the second row's; 7b, 8 and 9 give the third row's.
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
      ' Date.Today has no time of day, so every save on the same day shares one date value.
      ' Autofill relies on this to group the newest day's rows.
      workout_date = Date.Today
      Dim saveresult As MsgBoxResult
      Dim SaveResults As SqlCeConnection
      Dim dtValue As Date = workout_date
      ' Every row is stored under this fixed user name and the exercise name below.
      user_name = "xxx"
      thisexercise = "Barbell Wrist Curls"
      SaveResults = Nothing
      Try
        ' The connection is created here but opened only after the first command is built, just
        ' before the first insert.
        SaveResults = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
        Dim AddSetOne As SqlCeCommand = SaveResults.CreateCommand
        Dim AddSetTwo As SqlCeCommand = SaveResults.CreateCommand
        Dim AddSetThree As SqlCeCommand = SaveResults.CreateCommand

        ' The ? markers are filled by position, so the parameters must be added in the same order
        ' as the column list. Their names are used only to set the values below.
        AddSetOne.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
        AddSetOne.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
        AddSetOne.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
        AddSetOne.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        AddSetOne.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
        AddSetOne.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
        AddSetOne.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

        AddSetOne.Parameters("user_name").Value = user_name
        AddSetOne.Parameters("date").Value = workout_date
        AddSetOne.Parameters("exercise").Value = thisexercise
        ' set_number stores the value typed in the set box, not the row's position 1, 2 or 3.
        AddSetOne.Parameters("set_number").Value = exSet1
        AddSetOne.Parameters("weight").Value = exWeight1
        AddSetOne.Parameters("reps").Value = exReps1

        SaveResults.Open()
        ' The three inserts run as separate statements with no transaction. If the second or third
        ' one fails, the rows already written stay in the table.
        AddSetOne.ExecuteNonQuery()

        ' Built the same way as the first command, carrying the second line's values.
        AddSetTwo.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
        AddSetTwo.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
        AddSetTwo.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
        AddSetTwo.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        AddSetTwo.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
        AddSetTwo.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
        AddSetTwo.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

        AddSetTwo.Parameters("user_name").Value = user_name
        AddSetTwo.Parameters("date").Value = workout_date
        AddSetTwo.Parameters("exercise").Value = thisexercise
        AddSetTwo.Parameters("set_number").Value = exSet2
        AddSetTwo.Parameters("weight").Value = exWeight2
        AddSetTwo.Parameters("reps").Value = exReps2

        AddSetTwo.ExecuteNonQuery()

        ' Built the same way again, carrying the third line's values.
        AddSetThree.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
        AddSetThree.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
        AddSetThree.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
        AddSetThree.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        AddSetThree.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
        AddSetThree.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
        AddSetThree.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

        AddSetThree.Parameters("user_name").Value = user_name
        AddSetThree.Parameters("date").Value = workout_date
        AddSetThree.Parameters("exercise").Value = thisexercise
        AddSetThree.Parameters("set_number").Value = exSet3
        AddSetThree.Parameters("weight").Value = exWeight3
        AddSetThree.Parameters("reps").Value = exReps3

        AddSetThree.ExecuteNonQuery()
      Catch SaveException As SqlCeException
        ' Only SqlCeException is caught; the message includes the database's error text. The
        ' counter is cleared so the user can retry, and Exit Sub skips the success prompt while
        ' Finally still runs.
        MsgBox("Your " & thisexercise & " sets could not be saved. " & SaveException.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
        savecounter = 0
        Exit Sub
      Finally
        ' Closes the connection on both the success and the failure path, but only if it reached
        ' the open state.
        If SaveResults.State = ConnectionState.Open Then
          SaveResults.Close()
        End If
      End Try
      ' Both answers clear every box and uncheck CheckBox1. Yes keeps the form up with focus on
      ' the first box for another round, while No hides the form.
      saveresult = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")
      If saveresult = MsgBoxResult.Yes Then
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
        ' Setting CheckState to False means Unchecked. This fires CheckStateChanged only if the
        ' box was checked; with checkboxcounter at 1, that handler clears the boxes again and
        ' resets its counter to 0, so the next check autofills.
        CheckBox1.CheckState = False
        TextBox1.Focus()
      End If
      If saveresult = MsgBoxResult.No Then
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
        CheckBox1.CheckState = False
        ' Hiding keeps this instance and its field values alive instead of disposing the form.
        Me.Hide()
      End If
      ' Reached only after a successful save; it reopens the handler for the next click.
      savecounter = 0
    End If
  End Sub

  ''' <summary>
  ''' Switches on its own counter, not on Checked. The first change (counter 0) fills the boxes from
  ''' the database and sets the counter to 1; the next change clears all boxes and sets it back to
  ''' 0. Changes made in code, such as the uncheck after a save, count as well.
  ''' </summary>
  Private Sub CheckBox1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
    If checkboxcounter = 0 Then
      autofill()
      checkboxcounter += 1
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
  ''' Fills the nine boxes with the three lines saved last for this exercise on the newest date
  ''' found, and leaves zero values blank.
  ''' </summary>
  Public Sub autofill()
    ' SET1 to REPS3 are fields and are reset here, so a slot that gets no row stays 0.
    Dim Position As Integer = 1
    ' Set from the first row read, then compared against every later row.
    Dim LastDate As Date
    SET1 = 0
    WEIGHT1 = 0
    REPS1 = 0
    SET2 = 0
    WEIGHT2 = 0
    REPS2 = 0
    SET3 = 0
    WEIGHT3 = 0
    REPS3 = 0
    thisexercise = "Barbell Wrist Curls"
    ' The boxes are emptied first. The zero values written back at the end also come out blank, so
    ' when no row is found every box ends empty.
    TextBox1.Text = ""
    TextBox2.Text = ""
    TextBox3.Text = ""
    TextBox4b.Text = ""
    TextBox5.Text = ""
    TextBox6.Text = ""
    TextBox7b.Text = ""
    TextBox8.Text = ""
    TextBox9.Text = ""

    Dim GetResults As New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
    GetResults.Open()

    ' Ordering by date descending, then exercise_id descending, puts the latest day first and
    ' the last save's rows first, its third line first. The zero rows stored for unused lines
    ' are read too.
    Dim SQL As String = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
    SQL = SQL & "(exercise = ?"
    ' Filtered only on the exercise name, with one ? marker filled by position, like the inserts.
    SQL = SQL & ") " & " ORDER BY date DESC,exercise_id DESC"
    Dim Command1 As New SqlCeCommand(SQL, GetResults)
    ' The size 35 matches the exercise parameter used by the inserts.
    Command1.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
    Command1.Parameters("exercise").Value = thisexercise
    Dim datareader As SqlCeDataReader
    datareader = Command1.ExecuteReader()

    ' Only the first three rows of the latest date are copied; later rows of that date are read
    ' and skipped, and a row of an earlier date ends the loop.
    Do While datareader.Read()
      ' For example, two saves today give rows A1, A2, A3, then B1, B2, B3. The read order is B3,
      ' B2, B1, A3 and so on, so positions 1 to 3 take B's lines, A's rows fall past position 3,
      ' and the first row from an earlier day stops the loop.
      If Position > 1 AndAlso CType(datareader("date"), Date) <> LastDate Then Exit Do
      ' The third row read is the earliest-inserted line of that save, so it goes to slot 1.
      ' Filling slots 3, 2, 1 in reading order puts each line back in the boxes it was saved from.
      If Position = 3 Then
        SET1 = CType(datareader("set_number"), Integer)
        WEIGHT1 = CType(datareader("weight"), Integer)
        REPS1 = CType(datareader("reps"), Integer)
      ElseIf Position = 2 Then
        SET2 = CType(datareader("set_number"), Integer)
        WEIGHT2 = CType(datareader("weight"), Integer)
        REPS2 = CType(datareader("reps"), Integer)
      ElseIf Position = 1 Then
        ' Only the first row sets LastDate, so every later row is compared with the newest date.
        LastDate = CType(datareader("date"), Date)
        SET3 = CType(datareader("set_number"), Integer)
        WEIGHT3 = CType(datareader("weight"), Integer)
        REPS3 = CType(datareader("reps"), Integer)

      End If

      ' Counts every row read, including skipped ones, so after the loop it is still 1 only when
      ' the query returned nothing.
      Position += 1

    Loop

    ' The reader is closed before its connection.
    datareader.Close()
    GetResults.Close()

    ' The message shows only when no row was read.
    If Position = 1 Then
      MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
    End If

    ' An Integer assigned to Text becomes its digits. The comparison below converts the text back
    ' to a number, so a 0, including the zero rows saved for blank lines, shows as an empty box.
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



    ' Second line's boxes, from the second row read.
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

    ' Third line's boxes, from the first row read, which is the newest row.
    TextBox7b.Text = SET3
    If TextBox7b.Text = 0 Then
      TextBox7b.Text = ""
    End If

    TextBox8.Text = WEIGHT3
    If TextBox8.Text = 0 Then
      TextBox8.Text = ""
    End If
    ' The textbox Integer copies are not updated here. The save handler rereads every box's Text,
    ' so autofilled values are saved as shown.
    TextBox9.Text = REPS3
    If TextBox9.Text = 0 Then
      TextBox9.Text = ""
    End If
  End Sub
End Class
