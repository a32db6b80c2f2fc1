' A data-entry form for one exercise's three sets, where each set has a set number, a weight and a
' rep count, typed through on-screen digit images into nine text boxes. The digit, clear and
' next-box image handlers act only on whichever box has focus, and each keeps a matching integer
' field in step with its box's text. The save image writes one row per set to the workout_ppc
' table of a SQL Server Compact database file. The check box alternates between recalling that
' table's most recent rows for this exercise through autofill and emptying the boxes. Counter
' fields carry state from one event to the next: clrcounter for the two-press clear, savecounter
' to block a second save, and checkboxcounter for the check box's alternation.
Imports System.Data.SqlServerCe

''' <summary>
''' Boxes map to sets in groups of three, in the order set number, weight, reps: TextBox1-3 are set
''' 1, TextBox4b-6 are set 2 and TextBox7b-9 are set 3. The save handler writes in this order and
''' autofill fills in the same order, so both must change together.
''' </summary>
Public Class Chins_Sheet

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Integer copies of the nine boxes, one per box with a matching suffix. Digit presses update
    ''' them, clears set them to 0, and the save handler re-reads them from the text before copying
    ''' them into the exSet/exWeight/exReps fields.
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
    ''' Two-step clear state. It is 1 right after a clear press has emptied the focused box, and a
    ''' second clear press while it is still 1 empties all nine boxes. Any digit press, and any box
    ''' gaining focus, puts it back to 0, so the two presses must follow each other directly.
    ''' </summary>
    Private clrcounter As Integer = 0
    Private savecounter As Integer = 0
    ''' <summary>
    ''' Values bound to every row the save inserts. thisexercise is also the filter autofill uses
    ''' and the name shown in the save messages.
    ''' </summary>
    Private user_name As String
    Private workout_date As Date
    Private thisexercise As String
    ''' <summary>
    ''' One trio per inserted row: set 1 goes into the first insert, set 2 into the second and set 3
    ''' into the third.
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
    ''' Counts CheckState changes rather than reading the box: 0 means the next change recalls rows,
    ''' 1 means the next change empties the boxes.
    ''' </summary>
    Private checkboxcounter As Integer = 0
    ''' <summary>
    ''' Results of autofill's query, one trio per set in the same order as the boxes. They are reset
    ''' to 0 at the start of each recall, so a set with no row shows as blank boxes.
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
    ''' Entry point that runs this form as the application's main form through the message loop.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New Chins_Sheet())
    End Sub

    ''' <summary>
    ''' Only one wizard is kept in formTracker.frmWorkoutWizard by this handler. An existing wizard
    ''' is closed and replaced by a new instance rather than shown again, so each click starts a
    ''' fresh WorkoutWizard.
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
    ''' <summary>
    ''' Focus goes to TextBox1 on load, because the keypad images only write into a focused box and
    ''' would otherwise do nothing until a box is tapped.
    ''' </summary>
    Private Sub Chins_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TextBox1.Focus()
    End Sub
    ''' <summary>
    ''' Digit key 1. Focus belongs to one control at a time, so at most one of the nine blocks runs;
    ''' if no box has focus the press only resets clrcounter. Pressing a digit cancels a pending
    ''' second clear press.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        clrcounter = 0
        If (Me.TextBox1.Focused = True) Then
            Me.TextBox1.Text = Me.TextBox1.Text & "1"
            ' The text is compared as a number, so the box holds at most 10000. For example,
            ' "1000" followed by 1 gives "10001", which is over the limit, so the box restarts
            ' with the digit alone as "1".
            If Me.TextBox1.Text > 10000 Then
                Me.TextBox1.Text = "1"
            End If
            ' The box's text is converted implicitly to Integer, so a typed entry of "0012" is
            ' stored as 12 while the box still shows the leading zeros.
            textbox1Value = Me.TextBox1.Text
        End If
        If (Me.TextBox2.Focused = True) Then
            Me.TextBox2.Text = Me.TextBox2.Text & "1"
            If Me.TextBox2.Text > 10000 Then
                Me.TextBox2.Text = "1"
            End If
            textbox2Value = Me.TextBox2.Text
        End If
        If (Me.TextBox3.Focused = True) Then
            Me.TextBox3.Text = Me.TextBox3.Text & "1"
            If Me.TextBox3.Text > 10000 Then
                Me.TextBox3.Text = "1"
            End If
            textbox3Value = Me.TextBox3.Text
        End If
        If (Me.TextBox4b.Focused = True) Then
            Me.TextBox4b.Text = Me.TextBox4b.Text & "1"
            If Me.TextBox4b.Text > 10000 Then
                Me.TextBox4b.Text = "1"
            End If
            textbox4bValue = Me.TextBox4b.Text
        End If
        If (Me.TextBox5.Focused = True) Then
            Me.TextBox5.Text = Me.TextBox5.Text & "1"
            If Me.TextBox5.Text > 10000 Then
                Me.TextBox5.Text = "1"
            End If
            textbox5Value = Me.TextBox5.Text
        End If
        If (Me.TextBox6.Focused = True) Then
            Me.TextBox6.Text = Me.TextBox6.Text & "1"
            If Me.TextBox6.Text > 10000 Then
                Me.TextBox6.Text = "1"
            End If
            textbox6Value = Me.TextBox6.Text
        End If
        If (Me.TextBox7b.Focused = True) Then
            Me.TextBox7b.Text = Me.TextBox7b.Text & "1"
            If Me.TextBox7b.Text > 10000 Then
                Me.TextBox7b.Text = "1"
            End If
            textbox7bValue = Me.TextBox7b.Text
        End If
        If (Me.TextBox8.Focused = True) Then
            Me.TextBox8.Text = Me.TextBox8.Text & "1"
            If Me.TextBox8.Text > 10000 Then
                Me.TextBox8.Text = "1"
            End If
            textbox8Value = Me.TextBox8.Text
        End If
        If (Me.TextBox9.Focused = True) Then
            Me.TextBox9.Text = Me.TextBox9.Text & "1"
            If Me.TextBox9.Text > 10000 Then
                Me.TextBox9.Text = "1"
            End If
            textbox9Value = Me.TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' Digit key 2, with the same append, limit and mirror steps as key 1. For example, "999"
    ''' followed by 2 gives "9992", which stays, while "9999" followed by 2 gives "99992", which
    ''' restarts the box as "2".
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0
        If (Me.TextBox1.Focused = True) Then
            Me.TextBox1.Text = Me.TextBox1.Text & "2"
            If Me.TextBox1.Text > 10000 Then
                Me.TextBox1.Text = "2"
            End If
            textbox1Value = Me.TextBox1.Text
        End If
        If (Me.TextBox2.Focused = True) Then
            Me.TextBox2.Text = Me.TextBox2.Text & "2"
            If Me.TextBox2.Text > 10000 Then
                Me.TextBox2.Text = "2"
            End If
            textbox2Value = Me.TextBox2.Text
        End If
        If (Me.TextBox3.Focused = True) Then
            Me.TextBox3.Text = Me.TextBox3.Text & "2"
            If Me.TextBox3.Text > 10000 Then
                Me.TextBox3.Text = "2"
            End If
            textbox3Value = Me.TextBox3.Text
        End If
        If (Me.TextBox4b.Focused = True) Then
            Me.TextBox4b.Text = Me.TextBox4b.Text & "2"
            If Me.TextBox4b.Text > 10000 Then
                Me.TextBox4b.Text = "2"
            End If
            textbox4bValue = Me.TextBox4b.Text
        End If
        If (Me.TextBox5.Focused = True) Then
            Me.TextBox5.Text = Me.TextBox5.Text & "2"
            If Me.TextBox5.Text > 10000 Then
                Me.TextBox5.Text = "2"
            End If
            textbox5Value = Me.TextBox5.Text
        End If
        If (Me.TextBox6.Focused = True) Then
            Me.TextBox6.Text = Me.TextBox6.Text & "2"
            If Me.TextBox6.Text > 10000 Then
                Me.TextBox6.Text = "2"
            End If
            textbox6Value = Me.TextBox6.Text
        End If
        If (Me.TextBox7b.Focused = True) Then
            Me.TextBox7b.Text = Me.TextBox7b.Text & "2"
            If Me.TextBox7b.Text > 10000 Then
                Me.TextBox7b.Text = "2"
            End If
            textbox7bValue = Me.TextBox7b.Text
        End If
        If (Me.TextBox8.Focused = True) Then
            Me.TextBox8.Text = Me.TextBox8.Text & "2"
            If Me.TextBox8.Text > 10000 Then
                Me.TextBox8.Text = "2"
            End If
            textbox8Value = Me.TextBox8.Text
        End If
        If (Me.TextBox9.Focused = True) Then
            Me.TextBox9.Text = Me.TextBox9.Text & "2"
            If Me.TextBox9.Text > 10000 Then
                Me.TextBox9.Text = "2"
            End If
            textbox9Value = Me.TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' Digit key 3, with the same steps. An empty box followed by 3 gives "3", and the integer
    ''' field becomes 3.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0
        If (Me.TextBox1.Focused = True) Then
            Me.TextBox1.Text = Me.TextBox1.Text & "3"
            If Me.TextBox1.Text > 10000 Then
                Me.TextBox1.Text = "3"
            End If
            textbox1Value = Me.TextBox1.Text
        End If
        If (Me.TextBox2.Focused = True) Then
            Me.TextBox2.Text = Me.TextBox2.Text & "3"
            If Me.TextBox2.Text > 10000 Then
                Me.TextBox2.Text = "3"
            End If
            textbox2Value = Me.TextBox2.Text
        End If
        If (Me.TextBox3.Focused = True) Then
            Me.TextBox3.Text = Me.TextBox3.Text & "3"
            If Me.TextBox3.Text > 10000 Then
                Me.TextBox3.Text = "3"
            End If
            textbox3Value = Me.TextBox3.Text
        End If
        If (Me.TextBox4b.Focused = True) Then
            Me.TextBox4b.Text = Me.TextBox4b.Text & "3"
            If Me.TextBox4b.Text > 10000 Then
                Me.TextBox4b.Text = "3"
            End If
            textbox4bValue = Me.TextBox4b.Text
        End If
        If (Me.TextBox5.Focused = True) Then
            Me.TextBox5.Text = Me.TextBox5.Text & "3"
            If Me.TextBox5.Text > 10000 Then
                Me.TextBox5.Text = "3"
            End If
            textbox5Value = Me.TextBox5.Text
        End If
        If (Me.TextBox6.Focused = True) Then
            Me.TextBox6.Text = Me.TextBox6.Text & "3"
            If Me.TextBox6.Text > 10000 Then
                Me.TextBox6.Text = "3"
            End If
            textbox6Value = Me.TextBox6.Text
        End If
        If (Me.TextBox7b.Focused = True) Then
            Me.TextBox7b.Text = Me.TextBox7b.Text & "3"
            If Me.TextBox7b.Text > 10000 Then
                Me.TextBox7b.Text = "3"
            End If
            textbox7bValue = Me.TextBox7b.Text
        End If
        If (Me.TextBox8.Focused = True) Then
            Me.TextBox8.Text = Me.TextBox8.Text & "3"
            If Me.TextBox8.Text > 10000 Then
                Me.TextBox8.Text = "3"
            End If
            textbox8Value = Me.TextBox8.Text
        End If
        If (Me.TextBox9.Focused = True) Then
            Me.TextBox9.Text = Me.TextBox9.Text & "3"
            If Me.TextBox9.Text > 10000 Then
                Me.TextBox9.Text = "3"
            End If
            textbox9Value = Me.TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' Digit key 4, with the same steps. "10000" is the largest text a box keeps, so any digit
    ''' appended to it restarts the box with that digit.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0
        If (Me.TextBox1.Focused = True) Then
            Me.TextBox1.Text = Me.TextBox1.Text & "4"
            If Me.TextBox1.Text > 10000 Then
                Me.TextBox1.Text = "4"
            End If
            textbox1Value = Me.TextBox1.Text
        End If
        If (Me.TextBox2.Focused = True) Then
            Me.TextBox2.Text = Me.TextBox2.Text & "4"
            If Me.TextBox2.Text > 10000 Then
                Me.TextBox2.Text = "4"
            End If
            textbox2Value = Me.TextBox2.Text
        End If
        If (Me.TextBox3.Focused = True) Then
            Me.TextBox3.Text = Me.TextBox3.Text & "4"
            If Me.TextBox3.Text > 10000 Then
                Me.TextBox3.Text = "4"
            End If
            textbox3Value = Me.TextBox3.Text
        End If
        If (Me.TextBox4b.Focused = True) Then
            Me.TextBox4b.Text = Me.TextBox4b.Text & "4"
            If Me.TextBox4b.Text > 10000 Then
                Me.TextBox4b.Text = "4"
            End If
            textbox4bValue = Me.TextBox4b.Text
        End If
        If (Me.TextBox5.Focused = True) Then
            Me.TextBox5.Text = Me.TextBox5.Text & "4"
            If Me.TextBox5.Text > 10000 Then
                Me.TextBox5.Text = "4"
            End If
            textbox5Value = Me.TextBox5.Text
        End If
        If (Me.TextBox6.Focused = True) Then
            Me.TextBox6.Text = Me.TextBox6.Text & "4"
            If Me.TextBox6.Text > 10000 Then
                Me.TextBox6.Text = "4"
            End If
            textbox6Value = Me.TextBox6.Text
        End If
        If (Me.TextBox7b.Focused = True) Then
            Me.TextBox7b.Text = Me.TextBox7b.Text & "4"
            If Me.TextBox7b.Text > 10000 Then
                Me.TextBox7b.Text = "4"
            End If
            textbox7bValue = Me.TextBox7b.Text
        End If
        If (Me.TextBox8.Focused = True) Then
            Me.TextBox8.Text = Me.TextBox8.Text & "4"
            If Me.TextBox8.Text > 10000 Then
                Me.TextBox8.Text = "4"
            End If
            textbox8Value = Me.TextBox8.Text
        End If
        If (Me.TextBox9.Focused = True) Then
            Me.TextBox9.Text = Me.TextBox9.Text & "4"
            If Me.TextBox9.Text > 10000 Then
                Me.TextBox9.Text = "4"
            End If
            textbox9Value = Me.TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' Digit key 5, with the same steps. For example, "1000" followed by 5 gives "10005", which is
    ''' above 10000, so the box becomes "5" and its field 5.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0
        If (Me.TextBox1.Focused = True) Then
            Me.TextBox1.Text = Me.TextBox1.Text & "5"
            If Me.TextBox1.Text > 10000 Then
                Me.TextBox1.Text = "5"
            End If
            textbox1Value = Me.TextBox1.Text
        End If
        If (Me.TextBox2.Focused = True) Then
            Me.TextBox2.Text = Me.TextBox2.Text & "5"
            If Me.TextBox2.Text > 10000 Then
                Me.TextBox2.Text = "5"
            End If
            textbox2Value = Me.TextBox2.Text
        End If
        If (Me.TextBox3.Focused = True) Then
            Me.TextBox3.Text = Me.TextBox3.Text & "5"
            If Me.TextBox3.Text > 10000 Then
                Me.TextBox3.Text = "5"
            End If
            textbox3Value = Me.TextBox3.Text
        End If
        If (Me.TextBox4b.Focused = True) Then
            Me.TextBox4b.Text = Me.TextBox4b.Text & "5"
            If Me.TextBox4b.Text > 10000 Then
                Me.TextBox4b.Text = "5"
            End If
            textbox4bValue = Me.TextBox4b.Text
        End If
        If (Me.TextBox5.Focused = True) Then
            Me.TextBox5.Text = Me.TextBox5.Text & "5"
            If Me.TextBox5.Text > 10000 Then
                Me.TextBox5.Text = "5"
            End If
            textbox5Value = Me.TextBox5.Text
        End If
        If (Me.TextBox6.Focused = True) Then
            Me.TextBox6.Text = Me.TextBox6.Text & "5"
            If Me.TextBox6.Text > 10000 Then
                Me.TextBox6.Text = "5"
            End If
            textbox6Value = Me.TextBox6.Text
        End If
        If (Me.TextBox7b.Focused = True) Then
            Me.TextBox7b.Text = Me.TextBox7b.Text & "5"
            If Me.TextBox7b.Text > 10000 Then
                Me.TextBox7b.Text = "5"
            End If
            textbox7bValue = Me.TextBox7b.Text
        End If
        If (Me.TextBox8.Focused = True) Then
            Me.TextBox8.Text = Me.TextBox8.Text & "5"
            If Me.TextBox8.Text > 10000 Then
                Me.TextBox8.Text = "5"
            End If
            textbox8Value = Me.TextBox8.Text
        End If
        If (Me.TextBox9.Focused = True) Then
            Me.TextBox9.Text = Me.TextBox9.Text & "5"
            If Me.TextBox9.Text > 10000 Then
                Me.TextBox9.Text = "5"
            End If
            textbox9Value = Me.TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' Digit key 6, with the same append, limit and integer-mirror steps as the other digit keys.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0
        If (Me.TextBox1.Focused = True) Then
            Me.TextBox1.Text = Me.TextBox1.Text & "6"
            If Me.TextBox1.Text > 10000 Then
                Me.TextBox1.Text = "6"
            End If
            textbox1Value = Me.TextBox1.Text
        End If
        If (Me.TextBox2.Focused = True) Then
            Me.TextBox2.Text = Me.TextBox2.Text & "6"
            If Me.TextBox2.Text > 10000 Then
                Me.TextBox2.Text = "6"
            End If
            textbox2Value = Me.TextBox2.Text
        End If
        If (Me.TextBox3.Focused = True) Then
            Me.TextBox3.Text = Me.TextBox3.Text & "6"
            If Me.TextBox3.Text > 10000 Then
                Me.TextBox3.Text = "6"
            End If
            textbox3Value = Me.TextBox3.Text
        End If
        If (Me.TextBox4b.Focused = True) Then
            Me.TextBox4b.Text = Me.TextBox4b.Text & "6"
            If Me.TextBox4b.Text > 10000 Then
                Me.TextBox4b.Text = "6"
            End If
            textbox4bValue = Me.TextBox4b.Text
        End If
        If (Me.TextBox5.Focused = True) Then
            Me.TextBox5.Text = Me.TextBox5.Text & "6"
            If Me.TextBox5.Text > 10000 Then
                Me.TextBox5.Text = "6"
            End If
            textbox5Value = Me.TextBox5.Text
        End If
        If (Me.TextBox6.Focused = True) Then
            Me.TextBox6.Text = Me.TextBox6.Text & "6"
            If Me.TextBox6.Text > 10000 Then
                Me.TextBox6.Text = "6"
            End If
            textbox6Value = Me.TextBox6.Text
        End If
        If (Me.TextBox7b.Focused = True) Then
            Me.TextBox7b.Text = Me.TextBox7b.Text & "6"
            If Me.TextBox7b.Text > 10000 Then
                Me.TextBox7b.Text = "6"
            End If
            textbox7bValue = Me.TextBox7b.Text
        End If
        If (Me.TextBox8.Focused = True) Then
            Me.TextBox8.Text = Me.TextBox8.Text & "6"
            If Me.TextBox8.Text > 10000 Then
                Me.TextBox8.Text = "6"
            End If
            textbox8Value = Me.TextBox8.Text
        End If
        If (Me.TextBox9.Focused = True) Then
            Me.TextBox9.Text = Me.TextBox9.Text & "6"
            If Me.TextBox9.Text > 10000 Then
                Me.TextBox9.Text = "6"
            End If
            textbox9Value = Me.TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' Digit key 7, with the same steps. "135" followed by 7 gives "1357", which stays, and the
    ''' field becomes 1357.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0
        If (Me.TextBox1.Focused = True) Then
            Me.TextBox1.Text = Me.TextBox1.Text & "7"
            If Me.TextBox1.Text > 10000 Then
                Me.TextBox1.Text = "7"
            End If
            textbox1Value = Me.TextBox1.Text
        End If
        If (Me.TextBox2.Focused = True) Then
            Me.TextBox2.Text = Me.TextBox2.Text & "7"
            If Me.TextBox2.Text > 10000 Then
                Me.TextBox2.Text = "7"
            End If
            textbox2Value = Me.TextBox2.Text
        End If
        If (Me.TextBox3.Focused = True) Then
            Me.TextBox3.Text = Me.TextBox3.Text & "7"
            If Me.TextBox3.Text > 10000 Then
                Me.TextBox3.Text = "7"
            End If
            textbox3Value = Me.TextBox3.Text
        End If
        If (Me.TextBox4b.Focused = True) Then
            Me.TextBox4b.Text = Me.TextBox4b.Text & "7"
            If Me.TextBox4b.Text > 10000 Then
                Me.TextBox4b.Text = "7"
            End If
            textbox4bValue = Me.TextBox4b.Text
        End If
        If (Me.TextBox5.Focused = True) Then
            Me.TextBox5.Text = Me.TextBox5.Text & "7"
            If Me.TextBox5.Text > 10000 Then
                Me.TextBox5.Text = "7"
            End If
            textbox5Value = Me.TextBox5.Text
        End If
        If (Me.TextBox6.Focused = True) Then
            Me.TextBox6.Text = Me.TextBox6.Text & "7"
            If Me.TextBox6.Text > 10000 Then
                Me.TextBox6.Text = "7"
            End If
            textbox6Value = Me.TextBox6.Text
        End If
        If (Me.TextBox7b.Focused = True) Then
            Me.TextBox7b.Text = Me.TextBox7b.Text & "7"
            If Me.TextBox7b.Text > 10000 Then
                Me.TextBox7b.Text = "7"
            End If
            textbox7bValue = Me.TextBox7b.Text
        End If
        If (Me.TextBox8.Focused = True) Then
            Me.TextBox8.Text = Me.TextBox8.Text & "7"
            If Me.TextBox8.Text > 10000 Then
                Me.TextBox8.Text = "7"
            End If
            textbox8Value = Me.TextBox8.Text
        End If
        If (Me.TextBox9.Focused = True) Then
            Me.TextBox9.Text = Me.TextBox9.Text & "7"
            If Me.TextBox9.Text > 10000 Then
                Me.TextBox9.Text = "7"
            End If
            textbox9Value = Me.TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' Digit key 8, with the same steps. Reaching the limit throws away the earlier digits rather
    ''' than refusing the new one.
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0
        If (Me.TextBox1.Focused = True) Then
            Me.TextBox1.Text = Me.TextBox1.Text & "8"
            If Me.TextBox1.Text > 10000 Then
                Me.TextBox1.Text = "8"
            End If
            textbox1Value = Me.TextBox1.Text
        End If
        If (Me.TextBox2.Focused = True) Then
            Me.TextBox2.Text = Me.TextBox2.Text & "8"
            If Me.TextBox2.Text > 10000 Then
                Me.TextBox2.Text = "8"
            End If
            textbox2Value = Me.TextBox2.Text
        End If
        If (Me.TextBox3.Focused = True) Then
            Me.TextBox3.Text = Me.TextBox3.Text & "8"
            If Me.TextBox3.Text > 10000 Then
                Me.TextBox3.Text = "8"
            End If
            textbox3Value = Me.TextBox3.Text
        End If
        If (Me.TextBox4b.Focused = True) Then
            Me.TextBox4b.Text = Me.TextBox4b.Text & "8"
            If Me.TextBox4b.Text > 10000 Then
                Me.TextBox4b.Text = "8"
            End If
            textbox4bValue = Me.TextBox4b.Text
        End If
        If (Me.TextBox5.Focused = True) Then
            Me.TextBox5.Text = Me.TextBox5.Text & "8"
            If Me.TextBox5.Text > 10000 Then
                Me.TextBox5.Text = "8"
            End If
            textbox5Value = Me.TextBox5.Text
        End If
        If (Me.TextBox6.Focused = True) Then
            Me.TextBox6.Text = Me.TextBox6.Text & "8"
            If Me.TextBox6.Text > 10000 Then
                Me.TextBox6.Text = "8"
            End If
            textbox6Value = Me.TextBox6.Text
        End If
        If (Me.TextBox7b.Focused = True) Then
            Me.TextBox7b.Text = Me.TextBox7b.Text & "8"
            If Me.TextBox7b.Text > 10000 Then
                Me.TextBox7b.Text = "8"
            End If
            textbox7bValue = Me.TextBox7b.Text
        End If
        If (Me.TextBox8.Focused = True) Then
            Me.TextBox8.Text = Me.TextBox8.Text & "8"
            If Me.TextBox8.Text > 10000 Then
                Me.TextBox8.Text = "8"
            End If
            textbox8Value = Me.TextBox8.Text
        End If
        If (Me.TextBox9.Focused = True) Then
            Me.TextBox9.Text = Me.TextBox9.Text & "8"
            If Me.TextBox9.Text > 10000 Then
                Me.TextBox9.Text = "8"
            End If
            textbox9Value = Me.TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' Digit key 9, with the same steps. "1200" followed by 9 gives "12009", which is over the
    ''' limit, so the box becomes "9".
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0
        If (Me.TextBox1.Focused = True) Then
            Me.TextBox1.Text = Me.TextBox1.Text & "9"
            If Me.TextBox1.Text > 10000 Then
                Me.TextBox1.Text = "9"
            End If
            textbox1Value = Me.TextBox1.Text
        End If
        If (Me.TextBox2.Focused = True) Then
            Me.TextBox2.Text = Me.TextBox2.Text & "9"
            If Me.TextBox2.Text > 10000 Then
                Me.TextBox2.Text = "9"
            End If
            textbox2Value = Me.TextBox2.Text
        End If
        If (Me.TextBox3.Focused = True) Then
            Me.TextBox3.Text = Me.TextBox3.Text & "9"
            If Me.TextBox3.Text > 10000 Then
                Me.TextBox3.Text = "9"
            End If
            textbox3Value = Me.TextBox3.Text
        End If
        If (Me.TextBox4b.Focused = True) Then
            Me.TextBox4b.Text = Me.TextBox4b.Text & "9"
            If Me.TextBox4b.Text > 10000 Then
                Me.TextBox4b.Text = "9"
            End If
            textbox4bValue = Me.TextBox4b.Text
        End If
        If (Me.TextBox5.Focused = True) Then
            Me.TextBox5.Text = Me.TextBox5.Text & "9"
            If Me.TextBox5.Text > 10000 Then
                Me.TextBox5.Text = "9"
            End If
            textbox5Value = Me.TextBox5.Text
        End If
        If (Me.TextBox6.Focused = True) Then
            Me.TextBox6.Text = Me.TextBox6.Text & "9"
            If Me.TextBox6.Text > 10000 Then
                Me.TextBox6.Text = "9"
            End If
            textbox6Value = Me.TextBox6.Text
        End If
        If (Me.TextBox7b.Focused = True) Then
            Me.TextBox7b.Text = Me.TextBox7b.Text & "9"
            If Me.TextBox7b.Text > 10000 Then
                Me.TextBox7b.Text = "9"
            End If
            textbox7bValue = Me.TextBox7b.Text
        End If
        If (Me.TextBox8.Focused = True) Then
            Me.TextBox8.Text = Me.TextBox8.Text & "9"
            If Me.TextBox8.Text > 10000 Then
                Me.TextBox8.Text = "9"
            End If
            textbox8Value = Me.TextBox8.Text
        End If
        If (Me.TextBox9.Focused = True) Then
            Me.TextBox9.Text = Me.TextBox9.Text & "9"
            If Me.TextBox9.Text > 10000 Then
                Me.TextBox9.Text = "9"
            End If
            textbox9Value = Me.TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' Zero key. "1000" followed by 0 gives "10000", which is not greater than 10000 and so is
    ''' kept, while "10000" followed by 0 gives "100000" and restarts the box as "0". A leading zero
    ''' such as "0" then "5" gives "05", stored as 5.
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If (Me.TextBox1.Focused = True) Then
            Me.TextBox1.Text = Me.TextBox1.Text & "0"
            If Me.TextBox1.Text > 10000 Then
                Me.TextBox1.Text = "0"
            End If
            textbox1Value = Me.TextBox1.Text
        End If
        If (Me.TextBox2.Focused = True) Then
            Me.TextBox2.Text = Me.TextBox2.Text & "0"
            If Me.TextBox2.Text > 10000 Then
                Me.TextBox2.Text = "0"
            End If
            textbox2Value = Me.TextBox2.Text
        End If
        If (Me.TextBox3.Focused = True) Then
            Me.TextBox3.Text = Me.TextBox3.Text & "0"
            If Me.TextBox3.Text > 10000 Then
                Me.TextBox3.Text = "0"
            End If
            textbox3Value = Me.TextBox3.Text
        End If
        If (Me.TextBox4b.Focused = True) Then
            Me.TextBox4b.Text = Me.TextBox4b.Text & "0"
            If Me.TextBox4b.Text > 10000 Then
                Me.TextBox4b.Text = "0"
            End If
            textbox4bValue = Me.TextBox4b.Text
        End If
        If (Me.TextBox5.Focused = True) Then
            Me.TextBox5.Text = Me.TextBox5.Text & "0"
            If Me.TextBox5.Text > 10000 Then
                Me.TextBox5.Text = "0"
            End If
            textbox5Value = Me.TextBox5.Text
        End If
        If (Me.TextBox6.Focused = True) Then
            Me.TextBox6.Text = Me.TextBox6.Text & "0"
            If Me.TextBox6.Text > 10000 Then
                Me.TextBox6.Text = "0"
            End If
            textbox6Value = Me.TextBox6.Text
        End If
        If (Me.TextBox7b.Focused = True) Then
            Me.TextBox7b.Text = Me.TextBox7b.Text & "0"
            If Me.TextBox7b.Text > 10000 Then
                Me.TextBox7b.Text = "0"
            End If
            textbox7bValue = Me.TextBox7b.Text
        End If
        If (Me.TextBox8.Focused = True) Then
            Me.TextBox8.Text = Me.TextBox8.Text & "0"
            If Me.TextBox8.Text > 10000 Then
                Me.TextBox8.Text = "0"
            End If
            textbox8Value = Me.TextBox8.Text
        End If
        If (Me.TextBox9.Focused = True) Then
            Me.TextBox9.Text = Me.TextBox9.Text & "0"
            If Me.TextBox9.Text > 10000 Then
                Me.TextBox9.Text = "0"
            End If
            textbox9Value = Me.TextBox9.Text
        End If
    End Sub
    ''' <summary>
    ''' Clear key. The first press empties only the focused box and arms clrcounter. A second press
    ''' in a row empties all nine boxes. With no box focused, a press changes nothing.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        ' This block runs before the per-box checks below, so the press that clears everything is
        ' the one that finds clrcounter already 1.
        If (clrcounter = 1) Then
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
            ' Moving focus to TextBox1 also fires its GotFocus handler, which puts clrcounter to
            ' 0. If the focus does move, the TextBox1 check below sees it focused, empties the
            ' already empty box and sets clrcounter back to 1.
            Me.TextBox1.Focus()
        End If
        ' First press of a pair: clear the focused box and set clrcounter to 1. For example, with
        ' TextBox5 focused, one press empties TextBox5 and the next press empties all nine boxes.
        If (Me.TextBox1.Focused = True) Then
            Me.TextBox1.Text = ""
            textbox1Value = 0
            clrcounter = 1
        End If
        If (Me.TextBox2.Focused = True) Then
            Me.TextBox2.Text = ""
            textbox2Value = 0
            clrcounter = 1
        End If
        If (Me.TextBox3.Focused = True) Then
            Me.TextBox3.Text = ""
            textbox3Value = 0
            clrcounter = 1
        End If
        If (Me.TextBox4b.Focused = True) Then
            Me.TextBox4b.Text = ""
            textbox4bValue = 0
            clrcounter = 1
        End If
        If (Me.TextBox5.Focused = True) Then
            Me.TextBox5.Text = ""
            textbox5Value = 0
            clrcounter = 1
        End If
        If (Me.TextBox6.Focused = True) Then
            Me.TextBox6.Text = ""
            textbox6Value = 0
            clrcounter = 1
        End If
        If (Me.TextBox7b.Focused = True) Then
            Me.TextBox7b.Text = ""
            textbox7bValue = 0
            clrcounter = 1
        End If
        If (Me.TextBox8.Focused = True) Then
            Me.TextBox8.Text = ""
            textbox8Value = 0
            clrcounter = 1
        End If
        If (Me.TextBox9.Focused = True) Then
            Me.TextBox9.Text = ""
            textbox9Value = 0
            clrcounter = 1
        End If
    End Sub
    ''' <summary>
    ''' Each GotFocus handler resets clrcounter, so a clear press on one box followed by a clear
    ''' press after moving to another box empties only the second box instead of all nine.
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
    ''' Next-box key. It moves focus along the order 1, 2, 3, 4b, 5, 6, 7b, 8, 9 and wraps from
    ''' TextBox9 back to TextBox1. The move fires the new box's GotFocus, which also resets
    ''' clrcounter.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' entrycounter lets only one move happen per press. For example, with TextBox1 focused the
        ' first block moves focus to TextBox2. Without the flag, the TextBox2 check would then be
        ' true too and keep moving focus down the chain to the end.
        Dim entrycounter As Integer = 0
        If (Me.TextBox1.Focused = True And entrycounter = 0) Then
            Me.TextBox2.Focus()
            entrycounter = 1
        End If
        If (Me.TextBox2.Focused = True And entrycounter = 0) Then
            Me.TextBox3.Focus()
            entrycounter = 1
        End If
        If (Me.TextBox3.Focused = True And entrycounter = 0) Then
            Me.TextBox4b.Focus()
            entrycounter = 1
        End If
        If (Me.TextBox4b.Focused = True And entrycounter = 0) Then
            Me.TextBox5.Focus()
            entrycounter = 1
        End If
        If (Me.TextBox5.Focused = True And entrycounter = 0) Then
            Me.TextBox6.Focus()
            entrycounter = 1
        End If
        If (Me.TextBox6.Focused = True And entrycounter = 0) Then
            Me.TextBox7b.Focus()
            entrycounter = 1
        End If
        If (Me.TextBox7b.Focused = True And entrycounter = 0) Then
            Me.TextBox8.Focus()
            entrycounter = 1
        End If
        If (Me.TextBox8.Focused = True And entrycounter = 0) Then
            Me.TextBox9.Focus()
            entrycounter = 1
        End If
        ' Wraps from the last box to the first. Because it is checked last, it cannot chain on
        ' into the TextBox1 block above.
        If (Me.TextBox9.Focused = True And entrycounter = 0) Then
            Me.TextBox1.Focus()
            entrycounter = 1
        End If
    End Sub

    ''' <summary>
    ''' Save key. It fills empty boxes with zeros and copies the nine values into three set trios.
    ''' It then inserts three rows over one connection, reports the result, and either clears the
    ''' form for more sets or clears it and hides it.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        Dim choice_a As MsgBoxResult
        Dim del_date As Date
        Dim connection As SqlCeConnection
        ' savecounter is 1 from the text conversions to the end of the save, including while the
        ' modal message box is open, so a click arriving then does nothing. It returns to 0 at the
        ' end of this block or on a failed save.
        If (savecounter = 0) Then
            ' Empty boxes become "0" so the conversions below have a number to read. An unused set
            ' is then saved as a row of zeros, which autofill later shows as blank boxes.
            If (Me.TextBox1.Text = "") Then
                Me.TextBox1.Text = 0
            End If
            If (Me.TextBox2.Text = "") Then
                Me.TextBox2.Text = 0
            End If
            If (Me.TextBox3.Text = "") Then
                Me.TextBox3.Text = 0
            End If
            If (Me.TextBox4b.Text = "") Then
                Me.TextBox4b.Text = 0
            End If
            If (Me.TextBox5.Text = "") Then
                Me.TextBox5.Text = 0
            End If
            If (Me.TextBox6.Text = "") Then
                Me.TextBox6.Text = 0
            End If
            If (Me.TextBox7b.Text = "") Then
                Me.TextBox7b.Text = 0
            End If
            If (Me.TextBox8.Text = "") Then
                Me.TextBox8.Text = 0
            End If
            If (Me.TextBox9.Text = "") Then
                Me.TextBox9.Text = 0
            End If
            ' The fields are re-read from the text so they match the boxes as they now stand,
            ' including the zeros just filled in, whatever the digit handlers last stored.
            textbox1Value = Me.TextBox1.Text
            textbox2Value = Me.TextBox2.Text
            textbox3Value = Me.TextBox3.Text
            textbox4bValue = Me.TextBox4b.Text
            textbox5Value = Me.TextBox5.Text
            textbox6Value = Me.TextBox6.Text
            textbox7bValue = Me.TextBox7b.Text
            textbox8Value = Me.TextBox8.Text
            textbox9Value = Me.TextBox9.Text
            savecounter = 1
            ' Box-to-set mapping for the inserts: boxes 1-3 become set 1, boxes 4b-6 become set 2
            ' and boxes 7b-9 become set 3, each as set number, weight and reps.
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
            ' Date.Today has no time part. Every save made on the same day carries the same date,
            ' and autofill tells those saves apart by exercise_id.
            workout_date = Date.Today
            del_date = workout_date
            ' The same fixed user name literal is stored in every row this form inserts.
            user_name = "xxx"
            ' The exercise name is stored with each row and must match the value autofill filters
            ' on, or recalled rows will not include these saves.
            thisexercise = "Chins"
            connection = Nothing
            ' The three inserts share one open connection and no transaction. A SqlCeException
            ' from any of them is caught and reported. Rows already written stay, the later inserts
            ' are skipped, and the save ends there.
            Try
                ' The path is a device path to the SQL Server Compact database file under My
                ' Documents; autofill opens the same file.
                connection = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
                Dim cmd As SqlCeCommand = connection.CreateCommand
                Dim cmd2 As SqlCeCommand = connection.CreateCommand
                Dim cmd3 As SqlCeCommand = connection.CreateCommand
                ' The ? markers are positional, so the parameters are matched by the order they
                ' are added. The Add calls must follow the column list order exactly: user_name,
                ' date, exercise, set_number, weight, reps.
                cmd.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                cmd.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                cmd.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                cmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                cmd.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                cmd.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                cmd.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                cmd.Parameters("user_name").Value = user_name
                cmd.Parameters("date").Value = workout_date
                cmd.Parameters("exercise").Value = thisexercise
                cmd.Parameters("set_number").Value = exSet1
                cmd.Parameters("weight").Value = exWeight1
                cmd.Parameters("reps").Value = exReps1
                Dim my_integer As Integer
                ' The connection is opened once, just before the first insert, and the second and
                ' third commands run on it while it stays open.
                connection.Open()
                my_integer = cmd.ExecuteNonQuery
                ' The second row repeats the first command's shape with set 2's values. Since
                ' exercise_id orders rows in autofill, this row sits between sets 1 and 3.
                cmd2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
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
                my_integer = cmd2.ExecuteNonQuery
                ' The third row is inserted last, so it is the row autofill reads first.
                cmd3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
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
                my_integer = cmd3.ExecuteNonQuery
            Catch err As SqlCeException
                ' On failure the user sees the database message, savecounter is released so the
                ' key can be pressed again, and the boxes keep their values, now including any
                ' filled-in zeros.
                MsgBox("Your " & thisexercise & " sets could not be saved. " & err.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                savecounter = 0
                Exit Sub
            Finally
                ' The Finally block runs after the Catch's Exit Sub as well, so the connection is
                ' closed on both paths when it was opened.
                If connection.State = ConnectionState.Open Then
                    connection.Close()
                End If
            End Try
            ' The prompt follows a successful save only. Both answers empty the boxes; they differ
            ' only in keeping the form on screen or hiding it.
            choice_a = MsgBox("Your " & thisexercise & " sets have been saved." & " Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")
            If (choice_a = MsgBoxResult.Yes) Then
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
                ' Unchecking raises CheckStateChanged only if the box was checked. In that case
                ' the handler empties the boxes again and puts checkboxcounter back to 0, so the
                ' next check recalls rows again.
                Me.CheckBox1.CheckState = CheckState.Unchecked
                ' Focus returns to the first box so the keypad can start on the next sets straight
                ' away.
                Me.TextBox1.Focus()
            End If
            If (choice_a = MsgBoxResult.No) Then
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
                Me.CheckBox1.CheckState = CheckState.Unchecked
                ' The form is hidden rather than closed, so the same instance and its fields
                ' remain.
                Me.Hide()
            End If
            ' The save is released only after the user answers the prompt, so any click on the
            ' save key before then is ignored.
            savecounter = 0
        End If
    End Sub
    ''' <summary>
    ''' Each state change alternates the action: the first change recalls rows, the next empties the
    ''' boxes, then it repeats. The count is kept in checkboxcounter, so programmatic changes to
    ''' CheckState take part in the alternation too.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        If (checkboxcounter = 0) Then
            ' autofill runs before the count is raised. If autofill throws, the increment is
            ' skipped and the next change recalls again instead of clearing.
            Call autofill()
            checkboxcounter = checkboxcounter + 1
        Else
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
            Me.TextBox1.Focus()
            checkboxcounter = 0
        End If
    End Sub
    ''' <summary>
    ''' Fills the nine boxes from the rows of the newest date for this exercise, using the first
    ''' three rows in the query's order. Public, so other code can trigger the same recall.
    ''' </summary>
    Public Sub autofill()
        Dim cmd As SqlCeCommand
        Dim holder As Integer = 1
        Dim connection As SqlCeConnection
        Dim dataReader As SqlCeDataReader
        Dim sqlCommand As String
        ' The filter value must match the exercise name the save stores, or no rows are found.
        thisexercise = "Chins"
        ' Resetting the trios and boxes first means that any set without a recalled row, or a
        ' failed read, leaves blank boxes rather than values from an earlier recall.
        SET1 = 0
        WEIGHT1 = 0
        REPS1 = 0
        SET2 = 0
        WEIGHT2 = 0
        REPS2 = 0
        SET3 = 0
        WEIGHT3 = 0
        REPS3 = 0
        Me.TextBox1.Text = ""
        Me.TextBox2.Text = ""
        Me.TextBox3.Text = ""
        Me.TextBox4b.Text = ""
        Me.TextBox5.Text = ""
        Me.TextBox6.Text = ""
        Me.TextBox7b.Text = ""
        Me.TextBox8.Text = ""
        Me.TextBox9.Text = ""
        ' The connection opens the same database file as the save, though its connection string is
        ' spaced differently.
        connection = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        dataReader = Nothing
        Try
        connection.Open()
        ' Rows come newest date first, then by exercise_id descending. date holds Date.Today
        ' with no time part, so every save on one day shares a date and exercise_id orders them:
        ' the first three rows are the last save, its third set first. The 0, 0, 0 rows saved for
        ' unused sets are read too.
        sqlCommand = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        sqlCommand = sqlCommand & "(exercise = ?"
        sqlCommand = sqlCommand & ") " & " ORDER BY date DESC,exercise_id DESC"
        cmd = New SqlCeCommand(sqlCommand, connection)
        ' The single ? marker is filled by this one parameter, typed the same as the exercise
        ' column in the insert.
        cmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        cmd.Parameters("exercise").Value = thisexercise
        dataReader = cmd.ExecuteReader
        ' Only the first three rows are kept. holder keeps counting past 3, and the loop still
        ' reads every remaining row of the newest date; a row of an earlier date ends it.
        Dim lastDate As Date
        ' Worked example: if the newest date has one save of three rows, rows 1-3 fill set 3, set
        ' 2 and set 1, and the fourth row ends the loop when it has an earlier date. If the newest
        ' date has only one row, only set 3 is filled and the other six boxes stay blank.
        Do While dataReader.Read()
            ' lastDate is set on the first row only, so every later row is compared with the
            ' newest date.
            If holder > 1 AndAlso CDate(dataReader.Item("date")) <> lastDate Then Exit Do
            ' The order is reversed because the rows come newest first: the third row read is the
            ' first set saved, the first row read is the last set saved.
            If holder = 3 Then
                SET1 = dataReader.Item("set_number")
                WEIGHT1 = dataReader.Item("weight")
                REPS1 = dataReader.Item("reps")
            ElseIf holder = 2 Then
                SET2 = dataReader.Item("set_number")
                WEIGHT2 = dataReader.Item("weight")
                REPS2 = dataReader.Item("reps")
            ElseIf holder = 1 Then
                lastDate = CDate(dataReader.Item("date"))
                SET3 = dataReader.Item("set_number")
                WEIGHT3 = dataReader.Item("weight")
                REPS3 = dataReader.Item("reps")
            End If
            holder = holder + 1
        Loop
        Finally
            ' The reader and connection are closed even when the query throws. The exception is
            ' not caught here, so it travels on to the caller with the boxes already emptied.
            If Not (dataReader Is Nothing) Then
                dataReader.Close()
            End If
            connection.Close()
        End Try
        ' The message appears only when no row was recalled, as for an exercise with no saved
        ' rows.
        If (holder = 1) Then
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
        End If
        ' The recalled value is shown as text, and a value of 0 is turned back into a blank box. A
        ' real entry of 0 therefore looks the same as an unused set.
        Me.TextBox1.Text = SET1
        If (Me.TextBox1.Text = 0) Then
            Me.TextBox1.Text = ""
        End If
        Me.TextBox2.Text = WEIGHT1
        If (Me.TextBox2.Text = 0) Then
            Me.TextBox2.Text = ""
        End If
        Me.TextBox3.Text = REPS1
        If (Me.TextBox3.Text = 0) Then
            Me.TextBox3.Text = ""
        End If
        Me.TextBox4b.Text = SET2
        If (Me.TextBox4b.Text = 0) Then
            Me.TextBox4b.Text = ""
        End If
        Me.TextBox5.Text = WEIGHT2
        If (Me.TextBox5.Text = 0) Then
            Me.TextBox5.Text = ""
        End If
        Me.TextBox6.Text = REPS2
        If (Me.TextBox6.Text = 0) Then
            Me.TextBox6.Text = ""
        End If
        ' Set 3 comes from the first row read, so a recall of one row fills only these three
        ' boxes.
        Me.TextBox7b.Text = SET3
        If (Me.TextBox7b.Text = 0) Then
            Me.TextBox7b.Text = ""
        End If
        Me.TextBox8.Text = WEIGHT3
        If (Me.TextBox8.Text = 0) Then
            Me.TextBox8.Text = ""
        End If
        Me.TextBox9.Text = REPS3
        If (Me.TextBox9.Text = 0) Then
            Me.TextBox9.Text = ""
        End If
    End Sub
End Class
