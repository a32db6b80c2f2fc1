' Runs a touch-keypad form that logs one exercise as a three-row grid of set number, weight and
' reps, and stores it in a local SQL Server Compact database. Ten digit pictures append to
' whichever of the nine text boxes has focus. Another picture moves focus through the boxes in a
' fixed cycle, and a clear picture empties one box or, tapped twice in a row, all of them. Each
' box's text is mirrored into an Integer field, and the save handler copies those fields into the
' ex fields and inserts one workout_ppc row per grid row. Checking the check box runs autofill,
' which reads the newest saved rows back into the grid, and unchecking it empties the grid.
' clrcounter, savecounter and checkboxcounter carry the state between these clicks.
Imports System.Data.SqlServerCe
''' <summary>
''' The nine boxes form the grid in reading order: TextBox1–3 are row one, TextBox4b–6 row two and
''' TextBox7b–9 row three, each as set, weight and reps. Both the save handler and autofill depend
''' on this layout.
''' </summary>
Public Class T_Bar_Rows_Sheet
    ''' <summary>
    ''' Integer copy of TextBox1's text. It is updated on each digit press, zeroed on each clear and
    ''' read again just before a save. textbox2Value through textbox9Value work the same way for
    ''' their boxes.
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
    ''' Holds 0 or 1. A single-box clear sets it to 1, and any digit press or any box gaining focus
    ''' sets it back to 0. So only two clear taps with nothing in between empty the whole grid.
    ''' </summary>
    Private clrcounter As Integer = 0
    ''' <summary>
    ''' Set to 1 while a save runs and back to 0 when the save ends or fails. Until then, a further
    ''' tap on the save picture does nothing.
    ''' </summary>
    Private savecounter As Integer = 0
    ''' <summary>
    ''' The save handler writes a fixed literal here, so every inserted row carries the same
    ''' user_name.
    ''' </summary>
    Private user_name As String
    Private workout_date As Date
    ''' <summary>
    ''' The save handler and autofill both set this to the same literal. The two must match exactly,
    ''' because autofill finds saved rows only by equality on the exercise column.
    ''' </summary>
    Private thisexercise As String
    ''' <summary>
    ''' Values for the three inserts, one set/weight/reps triple per grid row. exSet1 to exReps1
    ''' come from TextBox1–3, the 2s from TextBox4b–6 and the 3s from TextBox7b–9.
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
    ''' Tracks the check box. 0 means the next state change runs autofill, and 1 means it empties
    ''' the grid. It flips on each CheckStateChanged, so it stays in step with the box only while
    ''' every change passes through that handler.
    ''' </summary>
    Private checkboxcounter As Integer = 0
    ''' <summary>
    ''' The values autofill reads back from the database. Each call clears them to 0 first.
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
        InitializeComponent()
    End Sub

    Public Shared Sub Main()
        ' Entry point. Application.Run shows this form and keeps the message loop running until
        ' the form is closed; hiding it does not end the loop.
        Application.Run(New T_Bar_Rows_Sheet)
    End Sub

    ''' <summary>
    ''' Opens a fresh WorkoutWizard form and keeps its reference in formTracker.frmWorkoutWizard, so
    ''' at most one instance is tracked there.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        ' A Nothing reference means no wizard has been created from here yet, so one is built
        ' directly.
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else
            ' The old instance is closed before its reference is replaced, so no earlier wizard is
            ' left open behind the new one.
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub

    Private Sub T_Bar_Rows_Sheet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Gives the keypad a target from the start. Every keypad handler acts only on a box that
        ' reports Focused.
        Me.TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Digit 1 key. It appends "1" to the focused box, resets the box to just "1" if the result is
    ''' over 10000, and then copies the text into that box's Integer field. Example: "1000" becomes
    ''' "10001", which is over the limit, so the box shows "1". The cap keeps every stored value
    ''' well inside Integer range. Resetting clrcounter makes a later clear tap start a fresh
    ''' two-tap sequence.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        clrcounter = 0
        ' All nine checks run, with no Else. Only the focused box matches, and if no box has focus
        ' the tap changes nothing.
        If Me.TextBox1.Focused Then
            Me.TextBox1.Text = Me.TextBox1.Text & "1"
            ' The limit is strict. "1000" followed by a 0 gives "10000", which is kept, while
            ' anything above it, such as "99991", resets.
            If CType(Me.TextBox1.Text, Double) > 10000 Then
                Me.TextBox1.Text = "1"
            End If
            ' Assigning the text to an Integer converts it implicitly, and leading zeros drop out.
            ' A box showing "05" stores 5.
            textbox1Value = Me.TextBox1.Text
        End If
        If Me.TextBox2.Focused Then
            Me.TextBox2.Text = Me.TextBox2.Text & "1"
            If CType(Me.TextBox2.Text, Double) > 10000 Then
                Me.TextBox2.Text = "1"
            End If
            textbox2Value = Me.TextBox2.Text
        End If
        If Me.TextBox3.Focused Then
            Me.TextBox3.Text = Me.TextBox3.Text & "1"
            If CType(Me.TextBox3.Text, Double) > 10000 Then
                Me.TextBox3.Text = "1"
            End If
            textbox3Value = Me.TextBox3.Text
        End If
        If Me.TextBox4b.Focused Then
            Me.TextBox4b.Text = Me.TextBox4b.Text & "1"
            If CType(Me.TextBox4b.Text, Double) > 10000 Then
                Me.TextBox4b.Text = "1"
            End If
            textbox4bValue = Me.TextBox4b.Text
        End If
        If Me.TextBox5.Focused Then
            Me.TextBox5.Text = Me.TextBox5.Text & "1"
            If CType(Me.TextBox5.Text, Double) > 10000 Then
                Me.TextBox5.Text = "1"
            End If
            textbox5Value = Me.TextBox5.Text
        End If
        If Me.TextBox6.Focused Then
            Me.TextBox6.Text = Me.TextBox6.Text & "1"
            If CType(Me.TextBox6.Text, Double) > 10000 Then
                Me.TextBox6.Text = "1"
            End If
            textbox6Value = Me.TextBox6.Text
        End If
        If Me.TextBox7b.Focused Then
            Me.TextBox7b.Text = Me.TextBox7b.Text & "1"
            If CType(Me.TextBox7b.Text, Double) > 10000 Then
                Me.TextBox7b.Text = "1"
            End If
            textbox7bValue = Me.TextBox7b.Text
        End If
        If Me.TextBox8.Focused Then
            Me.TextBox8.Text = Me.TextBox8.Text & "1"
            If CType(Me.TextBox8.Text, Double) > 10000 Then
                Me.TextBox8.Text = "1"
            End If
            textbox8Value = Me.TextBox8.Text
        End If
        If Me.TextBox9.Focused Then
            Me.TextBox9.Text = Me.TextBox9.Text & "1"
            If CType(Me.TextBox9.Text, Double) > 10000 Then
                Me.TextBox9.Text = "1"
            End If
            textbox9Value = Me.TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit 2 key, with the same append, cap and copy steps as the digit 1 key. Example: "5000"
    ''' plus "2" gives "50002", which is over 10000, so the box restarts at "2".
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0
        If Me.TextBox1.Focused Then
            Me.TextBox1.Text = Me.TextBox1.Text & "2"
            If CType(Me.TextBox1.Text, Double) > 10000 Then
                Me.TextBox1.Text = "2"
            End If
            textbox1Value = Me.TextBox1.Text
        End If
        If Me.TextBox2.Focused Then
            Me.TextBox2.Text = Me.TextBox2.Text & "2"
            If CType(Me.TextBox2.Text, Double) > 10000 Then
                Me.TextBox2.Text = "2"
            End If
            textbox2Value = Me.TextBox2.Text
        End If
        If Me.TextBox3.Focused Then
            Me.TextBox3.Text = Me.TextBox3.Text & "2"
            If CType(Me.TextBox3.Text, Double) > 10000 Then
                Me.TextBox3.Text = "2"
            End If
            textbox3Value = Me.TextBox3.Text
        End If
        If Me.TextBox4b.Focused Then
            Me.TextBox4b.Text = Me.TextBox4b.Text & "2"
            If CType(Me.TextBox4b.Text, Double) > 10000 Then
                Me.TextBox4b.Text = "2"
            End If
            textbox4bValue = Me.TextBox4b.Text
        End If
        If Me.TextBox5.Focused Then
            Me.TextBox5.Text = Me.TextBox5.Text & "2"
            If CType(Me.TextBox5.Text, Double) > 10000 Then
                Me.TextBox5.Text = "2"
            End If
            textbox5Value = Me.TextBox5.Text
        End If
        If Me.TextBox6.Focused Then
            Me.TextBox6.Text = Me.TextBox6.Text & "2"
            If CType(Me.TextBox6.Text, Double) > 10000 Then
                Me.TextBox6.Text = "2"
            End If
            textbox6Value = Me.TextBox6.Text
        End If
        If Me.TextBox7b.Focused Then
            Me.TextBox7b.Text = Me.TextBox7b.Text & "2"
            If CType(Me.TextBox7b.Text, Double) > 10000 Then
                Me.TextBox7b.Text = "2"
            End If
            textbox7bValue = Me.TextBox7b.Text
        End If
        If Me.TextBox8.Focused Then
            Me.TextBox8.Text = Me.TextBox8.Text & "2"
            If CType(Me.TextBox8.Text, Double) > 10000 Then
                Me.TextBox8.Text = "2"
            End If
            textbox8Value = Me.TextBox8.Text
        End If
        If Me.TextBox9.Focused Then
            Me.TextBox9.Text = Me.TextBox9.Text & "2"
            If CType(Me.TextBox9.Text, Double) > 10000 Then
                Me.TextBox9.Text = "2"
            End If
            textbox9Value = Me.TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit 3 key, with the same steps. Example: "333" plus "3" is "3333", which is under the cap,
    ''' so it stays and 3333 goes to the Integer field.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0
        If Me.TextBox1.Focused Then
            Me.TextBox1.Text = Me.TextBox1.Text & "3"
            If CType(Me.TextBox1.Text, Double) > 10000 Then
                Me.TextBox1.Text = "3"
            End If
            textbox1Value = Me.TextBox1.Text
        End If
        If Me.TextBox2.Focused Then
            Me.TextBox2.Text = Me.TextBox2.Text & "3"
            If CType(Me.TextBox2.Text, Double) > 10000 Then
                Me.TextBox2.Text = "3"
            End If
            textbox2Value = Me.TextBox2.Text
        End If
        If Me.TextBox3.Focused Then
            Me.TextBox3.Text = Me.TextBox3.Text & "3"
            If CType(Me.TextBox3.Text, Double) > 10000 Then
                Me.TextBox3.Text = "3"
            End If
            textbox3Value = Me.TextBox3.Text
        End If
        If Me.TextBox4b.Focused Then
            Me.TextBox4b.Text = Me.TextBox4b.Text & "3"
            If CType(Me.TextBox4b.Text, Double) > 10000 Then
                Me.TextBox4b.Text = "3"
            End If
            textbox4bValue = Me.TextBox4b.Text
        End If
        If Me.TextBox5.Focused Then
            Me.TextBox5.Text = Me.TextBox5.Text & "3"
            If CType(Me.TextBox5.Text, Double) > 10000 Then
                Me.TextBox5.Text = "3"
            End If
            textbox5Value = Me.TextBox5.Text
        End If
        If Me.TextBox6.Focused Then
            Me.TextBox6.Text = Me.TextBox6.Text & "3"
            If CType(Me.TextBox6.Text, Double) > 10000 Then
                Me.TextBox6.Text = "3"
            End If
            textbox6Value = Me.TextBox6.Text
        End If
        If Me.TextBox7b.Focused Then
            Me.TextBox7b.Text = Me.TextBox7b.Text & "3"
            If CType(Me.TextBox7b.Text, Double) > 10000 Then
                Me.TextBox7b.Text = "3"
            End If
            textbox7bValue = Me.TextBox7b.Text
        End If
        If Me.TextBox8.Focused Then
            Me.TextBox8.Text = Me.TextBox8.Text & "3"
            If CType(Me.TextBox8.Text, Double) > 10000 Then
                Me.TextBox8.Text = "3"
            End If
            textbox8Value = Me.TextBox8.Text
        End If
        If Me.TextBox9.Focused Then
            Me.TextBox9.Text = Me.TextBox9.Text & "3"
            If CType(Me.TextBox9.Text, Double) > 10000 Then
                Me.TextBox9.Text = "3"
            End If
            textbox9Value = Me.TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit 4 key. Example: an empty box plus "4" is just "4", because appending to an empty
    ''' string needs no special case.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0
        If Me.TextBox1.Focused Then
            Me.TextBox1.Text = Me.TextBox1.Text & "4"
            If CType(Me.TextBox1.Text, Double) > 10000 Then
                Me.TextBox1.Text = "4"
            End If
            textbox1Value = Me.TextBox1.Text
        End If
        If Me.TextBox2.Focused Then
            Me.TextBox2.Text = Me.TextBox2.Text & "4"
            If CType(Me.TextBox2.Text, Double) > 10000 Then
                Me.TextBox2.Text = "4"
            End If
            textbox2Value = Me.TextBox2.Text
        End If
        If Me.TextBox3.Focused Then
            Me.TextBox3.Text = Me.TextBox3.Text & "4"
            If CType(Me.TextBox3.Text, Double) > 10000 Then
                Me.TextBox3.Text = "4"
            End If
            textbox3Value = Me.TextBox3.Text
        End If
        If Me.TextBox4b.Focused Then
            Me.TextBox4b.Text = Me.TextBox4b.Text & "4"
            If CType(Me.TextBox4b.Text, Double) > 10000 Then
                Me.TextBox4b.Text = "4"
            End If
            textbox4bValue = Me.TextBox4b.Text
        End If
        If Me.TextBox5.Focused Then
            Me.TextBox5.Text = Me.TextBox5.Text & "4"
            If CType(Me.TextBox5.Text, Double) > 10000 Then
                Me.TextBox5.Text = "4"
            End If
            textbox5Value = Me.TextBox5.Text
        End If
        If Me.TextBox6.Focused Then
            Me.TextBox6.Text = Me.TextBox6.Text & "4"
            If CType(Me.TextBox6.Text, Double) > 10000 Then
                Me.TextBox6.Text = "4"
            End If
            textbox6Value = Me.TextBox6.Text
        End If
        If Me.TextBox7b.Focused Then
            Me.TextBox7b.Text = Me.TextBox7b.Text & "4"
            If CType(Me.TextBox7b.Text, Double) > 10000 Then
                Me.TextBox7b.Text = "4"
            End If
            textbox7bValue = Me.TextBox7b.Text
        End If
        If Me.TextBox8.Focused Then
            Me.TextBox8.Text = Me.TextBox8.Text & "4"
            If CType(Me.TextBox8.Text, Double) > 10000 Then
                Me.TextBox8.Text = "4"
            End If
            textbox8Value = Me.TextBox8.Text
        End If
        If Me.TextBox9.Focused Then
            Me.TextBox9.Text = Me.TextBox9.Text & "4"
            If CType(Me.TextBox9.Text, Double) > 10000 Then
                Me.TextBox9.Text = "4"
            End If
            textbox9Value = Me.TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit 5 key, with the same steps as the other digit keys. Changing one of these handlers
    ''' without the others would make the keys behave differently.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0
        If Me.TextBox1.Focused Then
            Me.TextBox1.Text = Me.TextBox1.Text & "5"
            If CType(Me.TextBox1.Text, Double) > 10000 Then
                Me.TextBox1.Text = "5"
            End If
            textbox1Value = Me.TextBox1.Text
        End If
        If Me.TextBox2.Focused Then
            Me.TextBox2.Text = Me.TextBox2.Text & "5"
            If CType(Me.TextBox2.Text, Double) > 10000 Then
                Me.TextBox2.Text = "5"
            End If
            textbox2Value = Me.TextBox2.Text
        End If
        If Me.TextBox3.Focused Then
            Me.TextBox3.Text = Me.TextBox3.Text & "5"
            If CType(Me.TextBox3.Text, Double) > 10000 Then
                Me.TextBox3.Text = "5"
            End If
            textbox3Value = Me.TextBox3.Text
        End If
        If Me.TextBox4b.Focused Then
            Me.TextBox4b.Text = Me.TextBox4b.Text & "5"
            If CType(Me.TextBox4b.Text, Double) > 10000 Then
                Me.TextBox4b.Text = "5"
            End If
            textbox4bValue = Me.TextBox4b.Text
        End If
        If Me.TextBox5.Focused Then
            Me.TextBox5.Text = Me.TextBox5.Text & "5"
            If CType(Me.TextBox5.Text, Double) > 10000 Then
                Me.TextBox5.Text = "5"
            End If
            textbox5Value = Me.TextBox5.Text
        End If
        If Me.TextBox6.Focused Then
            Me.TextBox6.Text = Me.TextBox6.Text & "5"
            If CType(Me.TextBox6.Text, Double) > 10000 Then
                Me.TextBox6.Text = "5"
            End If
            textbox6Value = Me.TextBox6.Text
        End If
        If Me.TextBox7b.Focused Then
            Me.TextBox7b.Text = Me.TextBox7b.Text & "5"
            If CType(Me.TextBox7b.Text, Double) > 10000 Then
                Me.TextBox7b.Text = "5"
            End If
            textbox7bValue = Me.TextBox7b.Text
        End If
        If Me.TextBox8.Focused Then
            Me.TextBox8.Text = Me.TextBox8.Text & "5"
            If CType(Me.TextBox8.Text, Double) > 10000 Then
                Me.TextBox8.Text = "5"
            End If
            textbox8Value = Me.TextBox8.Text
        End If
        If Me.TextBox9.Focused Then
            Me.TextBox9.Text = Me.TextBox9.Text & "5"
            If CType(Me.TextBox9.Text, Double) > 10000 Then
                Me.TextBox9.Text = "5"
            End If
            textbox9Value = Me.TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit 6 key. Example: "2000" plus "6" gives "20006", which is over the cap, so the box shows
    ''' "6".
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0
        If Me.TextBox1.Focused Then
            Me.TextBox1.Text = Me.TextBox1.Text & "6"
            If CType(Me.TextBox1.Text, Double) > 10000 Then
                Me.TextBox1.Text = "6"
            End If
            textbox1Value = Me.TextBox1.Text
        End If
        If Me.TextBox2.Focused Then
            Me.TextBox2.Text = Me.TextBox2.Text & "6"
            If CType(Me.TextBox2.Text, Double) > 10000 Then
                Me.TextBox2.Text = "6"
            End If
            textbox2Value = Me.TextBox2.Text
        End If
        If Me.TextBox3.Focused Then
            Me.TextBox3.Text = Me.TextBox3.Text & "6"
            If CType(Me.TextBox3.Text, Double) > 10000 Then
                Me.TextBox3.Text = "6"
            End If
            textbox3Value = Me.TextBox3.Text
        End If
        If Me.TextBox4b.Focused Then
            Me.TextBox4b.Text = Me.TextBox4b.Text & "6"
            If CType(Me.TextBox4b.Text, Double) > 10000 Then
                Me.TextBox4b.Text = "6"
            End If
            textbox4bValue = Me.TextBox4b.Text
        End If
        If Me.TextBox5.Focused Then
            Me.TextBox5.Text = Me.TextBox5.Text & "6"
            If CType(Me.TextBox5.Text, Double) > 10000 Then
                Me.TextBox5.Text = "6"
            End If
            textbox5Value = Me.TextBox5.Text
        End If
        If Me.TextBox6.Focused Then
            Me.TextBox6.Text = Me.TextBox6.Text & "6"
            If CType(Me.TextBox6.Text, Double) > 10000 Then
                Me.TextBox6.Text = "6"
            End If
            textbox6Value = Me.TextBox6.Text
        End If
        If Me.TextBox7b.Focused Then
            Me.TextBox7b.Text = Me.TextBox7b.Text & "6"
            If CType(Me.TextBox7b.Text, Double) > 10000 Then
                Me.TextBox7b.Text = "6"
            End If
            textbox7bValue = Me.TextBox7b.Text
        End If
        If Me.TextBox8.Focused Then
            Me.TextBox8.Text = Me.TextBox8.Text & "6"
            If CType(Me.TextBox8.Text, Double) > 10000 Then
                Me.TextBox8.Text = "6"
            End If
            textbox8Value = Me.TextBox8.Text
        End If
        If Me.TextBox9.Focused Then
            Me.TextBox9.Text = Me.TextBox9.Text & "6"
            If CType(Me.TextBox9.Text, Double) > 10000 Then
                Me.TextBox9.Text = "6"
            End If
            textbox9Value = Me.TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit 7 key. Example: "999" plus "7" is "9997", which is under the cap, so it is kept.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0
        If Me.TextBox1.Focused Then
            Me.TextBox1.Text = Me.TextBox1.Text & "7"
            If CType(Me.TextBox1.Text, Double) > 10000 Then
                Me.TextBox1.Text = "7"
            End If
            textbox1Value = Me.TextBox1.Text
        End If
        If Me.TextBox2.Focused Then
            Me.TextBox2.Text = Me.TextBox2.Text & "7"
            If CType(Me.TextBox2.Text, Double) > 10000 Then
                Me.TextBox2.Text = "7"
            End If
            textbox2Value = Me.TextBox2.Text
        End If
        If Me.TextBox3.Focused Then
            Me.TextBox3.Text = Me.TextBox3.Text & "7"
            If CType(Me.TextBox3.Text, Double) > 10000 Then
                Me.TextBox3.Text = "7"
            End If
            textbox3Value = Me.TextBox3.Text
        End If
        If Me.TextBox4b.Focused Then
            Me.TextBox4b.Text = Me.TextBox4b.Text & "7"
            If CType(Me.TextBox4b.Text, Double) > 10000 Then
                Me.TextBox4b.Text = "7"
            End If
            textbox4bValue = Me.TextBox4b.Text
        End If
        If Me.TextBox5.Focused Then
            Me.TextBox5.Text = Me.TextBox5.Text & "7"
            If CType(Me.TextBox5.Text, Double) > 10000 Then
                Me.TextBox5.Text = "7"
            End If
            textbox5Value = Me.TextBox5.Text
        End If
        If Me.TextBox6.Focused Then
            Me.TextBox6.Text = Me.TextBox6.Text & "7"
            If CType(Me.TextBox6.Text, Double) > 10000 Then
                Me.TextBox6.Text = "7"
            End If
            textbox6Value = Me.TextBox6.Text
        End If
        If Me.TextBox7b.Focused Then
            Me.TextBox7b.Text = Me.TextBox7b.Text & "7"
            If CType(Me.TextBox7b.Text, Double) > 10000 Then
                Me.TextBox7b.Text = "7"
            End If
            textbox7bValue = Me.TextBox7b.Text
        End If
        If Me.TextBox8.Focused Then
            Me.TextBox8.Text = Me.TextBox8.Text & "7"
            If CType(Me.TextBox8.Text, Double) > 10000 Then
                Me.TextBox8.Text = "7"
            End If
            textbox8Value = Me.TextBox8.Text
        End If
        If Me.TextBox9.Focused Then
            Me.TextBox9.Text = Me.TextBox9.Text & "7"
            If CType(Me.TextBox9.Text, Double) > 10000 Then
                Me.TextBox9.Text = "7"
            End If
            textbox9Value = Me.TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit 8 key, with the same append, cap and copy steps as the other digit keys.
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0
        If Me.TextBox1.Focused Then
            Me.TextBox1.Text = Me.TextBox1.Text & "8"
            If CType(Me.TextBox1.Text, Double) > 10000 Then
                Me.TextBox1.Text = "8"
            End If
            textbox1Value = Me.TextBox1.Text
        End If
        If Me.TextBox2.Focused Then
            Me.TextBox2.Text = Me.TextBox2.Text & "8"
            If CType(Me.TextBox2.Text, Double) > 10000 Then
                Me.TextBox2.Text = "8"
            End If
            textbox2Value = Me.TextBox2.Text
        End If
        If Me.TextBox3.Focused Then
            Me.TextBox3.Text = Me.TextBox3.Text & "8"
            If CType(Me.TextBox3.Text, Double) > 10000 Then
                Me.TextBox3.Text = "8"
            End If
            textbox3Value = Me.TextBox3.Text
        End If
        If Me.TextBox4b.Focused Then
            Me.TextBox4b.Text = Me.TextBox4b.Text & "8"
            If CType(Me.TextBox4b.Text, Double) > 10000 Then
                Me.TextBox4b.Text = "8"
            End If
            textbox4bValue = Me.TextBox4b.Text
        End If
        If Me.TextBox5.Focused Then
            Me.TextBox5.Text = Me.TextBox5.Text & "8"
            If CType(Me.TextBox5.Text, Double) > 10000 Then
                Me.TextBox5.Text = "8"
            End If
            textbox5Value = Me.TextBox5.Text
        End If
        If Me.TextBox6.Focused Then
            Me.TextBox6.Text = Me.TextBox6.Text & "8"
            If CType(Me.TextBox6.Text, Double) > 10000 Then
                Me.TextBox6.Text = "8"
            End If
            textbox6Value = Me.TextBox6.Text
        End If
        If Me.TextBox7b.Focused Then
            Me.TextBox7b.Text = Me.TextBox7b.Text & "8"
            If CType(Me.TextBox7b.Text, Double) > 10000 Then
                Me.TextBox7b.Text = "8"
            End If
            textbox7bValue = Me.TextBox7b.Text
        End If
        If Me.TextBox8.Focused Then
            Me.TextBox8.Text = Me.TextBox8.Text & "8"
            If CType(Me.TextBox8.Text, Double) > 10000 Then
                Me.TextBox8.Text = "8"
            End If
            textbox8Value = Me.TextBox8.Text
        End If
        If Me.TextBox9.Focused Then
            Me.TextBox9.Text = Me.TextBox9.Text & "8"
            If CType(Me.TextBox9.Text, Double) > 10000 Then
                Me.TextBox9.Text = "8"
            End If
            textbox9Value = Me.TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit 9 key. Example: "1000" plus "9" gives "10009", which is over the cap, so the box
    ''' restarts at "9".
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0
        If Me.TextBox1.Focused Then
            Me.TextBox1.Text = Me.TextBox1.Text & "9"
            If CType(Me.TextBox1.Text, Double) > 10000 Then
                Me.TextBox1.Text = "9"
            End If
            textbox1Value = Me.TextBox1.Text
        End If
        If Me.TextBox2.Focused Then
            Me.TextBox2.Text = Me.TextBox2.Text & "9"
            If CType(Me.TextBox2.Text, Double) > 10000 Then
                Me.TextBox2.Text = "9"
            End If
            textbox2Value = Me.TextBox2.Text
        End If
        If Me.TextBox3.Focused Then
            Me.TextBox3.Text = Me.TextBox3.Text & "9"
            If CType(Me.TextBox3.Text, Double) > 10000 Then
                Me.TextBox3.Text = "9"
            End If
            textbox3Value = Me.TextBox3.Text
        End If
        If Me.TextBox4b.Focused Then
            Me.TextBox4b.Text = Me.TextBox4b.Text & "9"
            If CType(Me.TextBox4b.Text, Double) > 10000 Then
                Me.TextBox4b.Text = "9"
            End If
            textbox4bValue = Me.TextBox4b.Text
        End If
        If Me.TextBox5.Focused Then
            Me.TextBox5.Text = Me.TextBox5.Text & "9"
            If CType(Me.TextBox5.Text, Double) > 10000 Then
                Me.TextBox5.Text = "9"
            End If
            textbox5Value = Me.TextBox5.Text
        End If
        If Me.TextBox6.Focused Then
            Me.TextBox6.Text = Me.TextBox6.Text & "9"
            If CType(Me.TextBox6.Text, Double) > 10000 Then
                Me.TextBox6.Text = "9"
            End If
            textbox6Value = Me.TextBox6.Text
        End If
        If Me.TextBox7b.Focused Then
            Me.TextBox7b.Text = Me.TextBox7b.Text & "9"
            If CType(Me.TextBox7b.Text, Double) > 10000 Then
                Me.TextBox7b.Text = "9"
            End If
            textbox7bValue = Me.TextBox7b.Text
        End If
        If Me.TextBox8.Focused Then
            Me.TextBox8.Text = Me.TextBox8.Text & "9"
            If CType(Me.TextBox8.Text, Double) > 10000 Then
                Me.TextBox8.Text = "9"
            End If
            textbox8Value = Me.TextBox8.Text
        End If
        If Me.TextBox9.Focused Then
            Me.TextBox9.Text = Me.TextBox9.Text & "9"
            If CType(Me.TextBox9.Text, Double) > 10000 Then
                Me.TextBox9.Text = "9"
            End If
            textbox9Value = Me.TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit 0 key. Over the cap the box resets to "0" rather than to blank. "1000" plus "0" gives
    ''' exactly "10000", which is not over the limit and stays. Zeros typed first stay in the text,
    ''' so "0" then "7" shows "07" but stores 7.
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If Me.TextBox1.Focused Then
            Me.TextBox1.Text = Me.TextBox1.Text & "0"
            If CType(Me.TextBox1.Text, Double) > 10000 Then
                Me.TextBox1.Text = "0"
            End If
            textbox1Value = Me.TextBox1.Text
        End If
        If Me.TextBox2.Focused Then
            Me.TextBox2.Text = Me.TextBox2.Text & "0"
            If CType(Me.TextBox2.Text, Double) > 10000 Then
                Me.TextBox2.Text = "0"
            End If
            textbox2Value = Me.TextBox2.Text
        End If
        If Me.TextBox3.Focused Then
            Me.TextBox3.Text = Me.TextBox3.Text & "0"
            If CType(Me.TextBox3.Text, Double) > 10000 Then
                Me.TextBox3.Text = "0"
            End If
            textbox3Value = Me.TextBox3.Text
        End If
        If Me.TextBox4b.Focused Then
            Me.TextBox4b.Text = Me.TextBox4b.Text & "0"
            If CType(Me.TextBox4b.Text, Double) > 10000 Then
                Me.TextBox4b.Text = "0"
            End If
            textbox4bValue = Me.TextBox4b.Text
        End If
        If Me.TextBox5.Focused Then
            Me.TextBox5.Text = Me.TextBox5.Text & "0"
            If CType(Me.TextBox5.Text, Double) > 10000 Then
                Me.TextBox5.Text = "0"
            End If
            textbox5Value = Me.TextBox5.Text
        End If
        If Me.TextBox6.Focused Then
            Me.TextBox6.Text = Me.TextBox6.Text & "0"
            If CType(Me.TextBox6.Text, Double) > 10000 Then
                Me.TextBox6.Text = "0"
            End If
            textbox6Value = Me.TextBox6.Text
        End If
        If Me.TextBox7b.Focused Then
            Me.TextBox7b.Text = Me.TextBox7b.Text & "0"
            If CType(Me.TextBox7b.Text, Double) > 10000 Then
                Me.TextBox7b.Text = "0"
            End If
            textbox7bValue = Me.TextBox7b.Text
        End If
        If Me.TextBox8.Focused Then
            Me.TextBox8.Text = Me.TextBox8.Text & "0"
            If CType(Me.TextBox8.Text, Double) > 10000 Then
                Me.TextBox8.Text = "0"
            End If
            textbox8Value = Me.TextBox8.Text
        End If
        If Me.TextBox9.Focused Then
            Me.TextBox9.Text = Me.TextBox9.Text & "0"
            If CType(Me.TextBox9.Text, Double) > 10000 Then
                Me.TextBox9.Text = "0"
            End If
            textbox9Value = Me.TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Clear key. The first tap empties only the focused box and sets clrcounter to 1. A second
    ''' tap, with no digit press or focus change in between, sees clrcounter = 1 and empties all
    ''' nine boxes and their Integer fields.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        If clrcounter = 1 Then
            ' This full clear resets every box to empty and its field to 0, the same reset the
            ' save and check box handlers use.
            Me.TextBox1.Text = ""
            textbox1Value = 0
            Me.TextBox2.Text = ""
            textbox2Value = 0
            Me.TextBox3.Text = ""
            textbox3Value = 0
            Me.TextBox4b.Text = ""
            textbox4bValue = 0
            Me.TextBox5.Text = ""
            textbox5Value = 0
            Me.TextBox6.Text = ""
            textbox6Value = 0
            Me.TextBox7b.Text = ""
            textbox7bValue = 0
            Me.TextBox8.Text = ""
            textbox8Value = 0
            Me.TextBox9.Text = ""
            textbox9Value = 0
            clrcounter = 0
            ' If TextBox1 takes focus here, the checks below see it as focused, clear it again and
            ' set clrcounter back to 1. One more tap then clears the whole grid again.
            Me.TextBox1.Focus()
        End If
        ' At most one of these checks matches, because only one box can hold focus.
        If Me.TextBox1.Focused Then
            Me.TextBox1.Text = ""
            textbox1Value = 0
            clrcounter = 1
        End If
        If Me.TextBox2.Focused Then
            Me.TextBox2.Text = ""
            textbox2Value = 0
            clrcounter = 1
        End If
        If Me.TextBox3.Focused Then
            Me.TextBox3.Text = ""
            textbox3Value = 0
            clrcounter = 1
        End If
        If Me.TextBox4b.Focused Then
            Me.TextBox4b.Text = ""
            textbox4bValue = 0
            clrcounter = 1
        End If
        If Me.TextBox5.Focused Then
            Me.TextBox5.Text = ""
            textbox5Value = 0
            clrcounter = 1
        End If
        If Me.TextBox6.Focused Then
            Me.TextBox6.Text = ""
            textbox6Value = 0
            clrcounter = 1
        End If
        If Me.TextBox7b.Focused Then
            Me.TextBox7b.Text = ""
            textbox7bValue = 0
            clrcounter = 1
        End If
        If Me.TextBox8.Focused Then
            Me.TextBox8.Text = ""
            textbox8Value = 0
            clrcounter = 1
        End If
        If Me.TextBox9.Focused Then
            Me.TextBox9.Text = ""
            textbox9Value = 0
            clrcounter = 1
        End If

    End Sub

    ''' <summary>
    ''' Gaining focus ends any pending two-tap clear, whether focus came from tapping the box or
    ''' from the next-box key. The other eight GotFocus handlers do the same for their boxes.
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
    ''' Next-box key. It moves focus one step along TextBox1, 2, 3, 4b, 5, 6, 7b, 8, 9 and then back
    ''' to 1.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        'ToggleFocus
        Dim focuscounter As Integer = 0
        ' focuscounter stops the chain after one move. Without it, focusing TextBox2 here would
        ' make the next check see TextBox2 as focused and move on again, running focus to the end
        ' of the list in a single tap.
        If Me.TextBox1.Focused And focuscounter = 0 Then
            Me.TextBox2.Focus()
            focuscounter = 1
        End If
        If Me.TextBox2.Focused And focuscounter = 0 Then
            Me.TextBox3.Focus()
            focuscounter = 1
        End If
        If Me.TextBox3.Focused And focuscounter = 0 Then
            Me.TextBox4b.Focus()
            focuscounter = 1
        End If
        If Me.TextBox4b.Focused And focuscounter = 0 Then
            Me.TextBox5.Focus()
            focuscounter = 1
        End If
        If Me.TextBox5.Focused And focuscounter = 0 Then
            Me.TextBox6.Focus()
            focuscounter = 1
        End If
        If Me.TextBox6.Focused And focuscounter = 0 Then
            Me.TextBox7b.Focus()
            focuscounter = 1
        End If
        If Me.TextBox7b.Focused And focuscounter = 0 Then
            Me.TextBox8.Focus()
            focuscounter = 1
        End If
        If Me.TextBox8.Focused And focuscounter = 0 Then
            Me.TextBox9.Focus()
            focuscounter = 1
        End If
        ' From TextBox9, focus wraps to TextBox1. If no box has focus, none of the checks match
        ' and focus stays where it is.
        If Me.TextBox9.Focused And focuscounter = 0 Then
            Me.TextBox1.Focus()
            focuscounter = 1
        End If
    End Sub

    ''' <summary>
    ''' Save key. It fills blank boxes with 0, copies the grid into the ex fields and inserts three
    ''' workout_ppc rows, one per grid row, over one connection. It then asks whether more sets
    ''' follow and empties the grid on either answer. savecounter blocks a second run until this one
    ''' ends.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        If savecounter = 0 Then
            savecounter = 1
            ' Blank boxes become "0" so the Integer conversions below have a number to read. An
            ' untouched row is saved as set 0, weight 0, reps 0, which autofill later shows as
            ' blank boxes.
            If TextBox1.Text = "" Then
                ' Assigning the Integer 0 to Text stores the string "0".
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
            ' The Integer fields are read again from the text here rather than taken from the
            ' keypad handlers. This picks up both the boxes just set to "0" and text that autofill
            ' wrote without updating these fields.
            textbox1Value = Me.TextBox1.Text
            textbox2Value = Me.TextBox2.Text
            textbox3Value = Me.TextBox3.Text
            textbox4bValue = Me.TextBox4b.Text
            textbox5Value = Me.TextBox5.Text
            textbox6Value = Me.TextBox6.Text
            textbox7bValue = Me.TextBox7b.Text
            textbox8Value = Me.TextBox8.Text
            textbox9Value = Me.TextBox9.Text

            ' Each grid row's three boxes feed one insert, as set_number, weight and reps.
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

            ' Date.Today has no time part, so every save on the same day carries the same date
            ' value. autofill orders by this column, then by exercise_id, to recall the last save.
            workout_date = Date.Today

            ' Holds the Yes/No answer that decides, after a successful save, whether the form
            ' stays open.
            Dim response As MsgBoxResult
            Dim objConnection As System.Data.SqlServerCe.SqlCeConnection
            Dim workoutdate As Date = workout_date
            user_name = "xxx"
            thisexercise = "T-Bar Rows"
            objConnection = Nothing

            Try
                'create connection
                objConnection = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")

                ' All three commands come from the same connection object and run over it once it
                ' is open.
                Dim cmdInsert As SqlCeCommand = objConnection.CreateCommand
                Dim cmdInsert2 As SqlCeCommand = objConnection.CreateCommand
                Dim cmdInsert3 As SqlCeCommand = objConnection.CreateCommand

                ' The "?" markers are positional, so the order of the Add calls must match the
                ' column list: user_name, date, exercise, set_number, weight and reps.
                cmdInsert.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                ' 30 and 35 are the declared NChar lengths for user_name and exercise. The three
                ' Int parameters take the Integer ex fields directly.
                cmdInsert.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                cmdInsert.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                cmdInsert.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                cmdInsert.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                cmdInsert.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                cmdInsert.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                ' Row one of the grid goes into this first insert.
                cmdInsert.Parameters("user_name").Value = user_name
                cmdInsert.Parameters("date").Value = workout_date
                cmdInsert.Parameters("exercise").Value = thisexercise
                cmdInsert.Parameters("set_number").Value = exSet1
                cmdInsert.Parameters("weight").Value = exWeight1
                cmdInsert.Parameters("reps").Value = exReps1

                ' The connection is opened only here, before the first ExecuteNonQuery, and stays
                ' open for cmdInsert2 and cmdInsert3.
                objConnection.Open()
                cmdInsert.ExecuteNonQuery()

                ' Second insert, with the same text and parameter layout, carrying row two of the
                ' grid.
                cmdInsert2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                cmdInsert2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                cmdInsert2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                cmdInsert2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                cmdInsert2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                cmdInsert2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                cmdInsert2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                cmdInsert2.Parameters("user_name").Value = user_name
                cmdInsert2.Parameters("date").Value = workout_date
                cmdInsert2.Parameters("exercise").Value = thisexercise
                cmdInsert2.Parameters("set_number").Value = exSet2
                cmdInsert2.Parameters("weight").Value = exWeight2
                cmdInsert2.Parameters("reps").Value = exReps2
                cmdInsert2.ExecuteNonQuery()

                ' Third insert, carrying row three. All three rows share user_name, date and
                ' exercise and differ only in set, weight and reps.
                cmdInsert3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                cmdInsert3.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                cmdInsert3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                cmdInsert3.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                cmdInsert3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                cmdInsert3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                cmdInsert3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                cmdInsert3.Parameters("user_name").Value = user_name
                ' workout_date holds the same Date.Today value for all three inserts, so autofill
                ' treats them as one date.
                cmdInsert3.Parameters("date").Value = workout_date
                cmdInsert3.Parameters("exercise").Value = thisexercise
                cmdInsert3.Parameters("set_number").Value = exSet3
                cmdInsert3.Parameters("weight").Value = exWeight3
                cmdInsert3.Parameters("reps").Value = exReps3

                ' Each insert stands on its own. If this one throws, the rows from the first two
                ' inserts remain in workout_ppc.
                cmdInsert3.ExecuteNonQuery()

            Catch ex As System.Data.SqlServerCe.SqlCeException
                'handle error
                MsgBox("Your " & thisexercise & " sets could not be saved. " & ex.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                ' On a database error, savecounter is reset so save can be tapped again. Exit Sub
                ' skips the Yes/No prompt and leaves the boxes as they were saved, with blanks now
                ' showing 0. The Finally block still runs before the method returns.
                savecounter = 0
                Exit Sub
            Finally
                ' State is checked because the Try can end either before Open is reached or while
                ' the connection is open.
                If objConnection.State = ConnectionState.Open Then
                    objConnection.Close()
                End If
            End Try

            ' This prompt is reached only after all three inserts succeed.
            response = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")
            ' Yes empties the grid for the next three sets and keeps the form open with TextBox1
            ' focused.
            If response = MsgBoxResult.Yes Then ' User chose Yes.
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
                ' Unchecking raises CheckStateChanged only if the box was checked. That handler
                ' then empties the grid again and sets checkboxcounter back to 0, so the next
                ' check autofills.
                CheckBox1.CheckState = CheckState.Unchecked
                TextBox1.Focus()
            End If
            ' No empties the grid and hides the form. Hide keeps the instance and its fields, so
            ' showing it again starts from an empty grid.
            If response = MsgBoxResult.No Then ' User chose No.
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
            ' Reached after either answer, which reopens the save key.
            savecounter = 0
        End If
    End Sub

    ''' <summary>
    ''' Alternates on each state change. The first change, normally checking the box, runs autofill.
    ''' The next one empties all nine boxes and their Integer fields and refocuses TextBox1. The
    ''' choice is made by checkboxcounter, not by CheckState.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        If checkboxcounter = 0 Then
            autofill()
            ' checkboxcounter only ever holds 0 or 1. It is raised here after autofill and set
            ' back to 0 in the other branch.
            checkboxcounter = checkboxcounter + 1
        Else
            ' The uncheck path applies the same reset as the clear key's full clear.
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
            ' Refocusing TextBox1 gives the keypad a target again once the grid is empty.
            TextBox1.Focus()
            checkboxcounter = 0
        End If
    End Sub

    ''' <summary>
    ''' Fills the grid with the three rows of the last save for this exercise, newest date first
    ''' and then newest exercise_id first. Rows for every user_name match, because the query
    ''' filters only on exercise.
    ''' </summary>
    Sub autofill()
        ' counter is the 1-based number of the row being read. After the loop, counter - 1 is how
        ' many rows of the newest date were read, because a row with a different date exits before
        ' the increment.
        Dim counter As Integer = 1
        ' Date of the first, newest row. Any later row with a different date ends the loop.
        Dim lastdate As Date
        thisexercise = "T-Bar Rows"
        ' Only the boxes are emptied here. textbox1Value to textbox9Value are not touched, so they
        ' keep their old values until the next keypad press, clear or save.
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
        ' Opens its own connection to the same database file that the save handler writes to.
        Dim conn As SqlCeConnection = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        conn.Open()
        ' Example: a save of (1,100,10), (0,0,0), (0,0,0) comes back third row first and fills
        ' slot 1 with (1,100,10); the zero rows leave the other slots empty.
        Dim sql As String = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        sql += "(exercise = ?"
        sql += ")  ORDER BY date DESC,exercise_id DESC"

        Dim cmd As SqlCeCommand = New SqlCeCommand(sql, conn)
        ' The exercise value is bound as NChar(35), the same way the save handler binds it.
        cmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        cmd.Parameters("exercise").Value = thisexercise
        Dim reader As SqlCeDataReader = cmd.ExecuteReader()

        ' Only the first three rows of the newest date are kept, the third line first.
        While reader.Read()
            ' The first row sets lastdate. Example: rows dated D, D, D, D-1 stop at the fourth row
            ' with counter = 4, after all three slots are filled.
            If counter = 1 Then
                lastdate = CDate(reader("date"))
            ElseIf CDate(reader("date")) <> lastdate Then
                Exit While
            End If
            ' Rows past the third on the same date match none of the branches. With two saves on
            ' one day, only the first three rows returned are shown, and the loop keeps reading
            ' until the date changes or the rows run out.
            If counter = 3 Then
                ' The third row read goes to the top grid row, TextBox1–3.
                SET1 = reader("set_number")
                WEIGHT1 = reader("weight")
                REPS1 = reader("reps")
            ElseIf counter = 2 Then
                SET2 = reader("set_number")
                WEIGHT2 = reader("weight")
                REPS2 = reader("reps")
            ElseIf counter = 1 Then
                ' The first row read, which has the highest exercise_id on that date, goes to the
                ' bottom grid row, TextBox7b–9.
                SET3 = reader("set_number")
                WEIGHT3 = reader("weight")
                REPS3 = reader("reps")
            End If
            counter = counter + 1
        End While
        reader.Close()
        conn.Close()
        ' The message shows when no row was read.
        If counter = 1 Then
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
        End If
        ' Each slot value goes into its box as text, and a value of 0 is shown as a blank box
        ' rather than "0". This covers both slots that no row filled and saved zeros, such as rows
        ' saved from blank boxes.
        TextBox1.Text = SET1
        If CType(TextBox1.Text, Double) = 0 Then
            TextBox1.Text = ""
        End If
        TextBox2.Text = WEIGHT1
        If CType(TextBox2.Text, Double) = 0 Then
            TextBox2.Text = ""
        End If
        TextBox3.Text = REPS1
        If CType(TextBox3.Text, Double) = 0 Then
            TextBox3.Text = ""
        End If
        TextBox4b.Text = SET2
        If CType(TextBox4b.Text, Double) = 0 Then
            TextBox4b.Text = ""
        End If
        TextBox5.Text = WEIGHT2
        If CType(TextBox5.Text, Double) = 0 Then
            TextBox5.Text = ""
        End If
        TextBox6.Text = REPS2
        If CType(TextBox6.Text, Double) = 0 Then
            TextBox6.Text = ""
        End If
        TextBox7b.Text = SET3
        If CType(TextBox7b.Text, Double) = 0 Then
            TextBox7b.Text = ""
        End If
        TextBox8.Text = WEIGHT3
        If CType(TextBox8.Text, Double) = 0 Then
            TextBox8.Text = ""
        End If
        ' When no row was found, every slot is still 0, so all nine boxes end up blank after the
        ' message.
        TextBox9.Text = REPS3
        If CType(TextBox9.Text, Double) = 0 Then
            TextBox9.Text = ""
        End If
    End Sub

End Class
