' Records three sets of one exercise, each as a set number, a weight and a rep count, on a form
' driven by an on-screen keypad. It saves them as rows in a local SQL Server Compact table, or
' refills the boxes from the last save. Nine text boxes form three lines of set, weight and reps.
' Picture boxes act as digit keys, a clear key, a next-box key and a save key, and each key works
' on whichever box has focus. Digit keys update both the box text and a matching integer field,
' but save re-reads every box before inserting, so the fields only have to be current at save
' time. Three counters carry state between clicks: clrcounter for a pending clear-all, savecounter
' for a save in progress, and checkboxcounter for whether the next checkbox change fills or
' empties the boxes.
Imports System.Data.SqlServerCe
''' <summary>
''' TextBox1, TextBox2 and TextBox3 hold set, weight and reps for the first saved row. TextBox4b,
''' TextBox5 and TextBox6 hold the second row, and TextBox7b, TextBox8 and TextBox9 hold the third.
''' </summary>
Public Class Reverse_Grip_Pull_Downs_Sheet

    ''' <summary>
    ''' Integer copies of the nine boxes, where 0 stands for a blank box. The digit, clear and save
    ''' handlers keep them in step with the boxes. autofill writes only box text, so after it runs
    ''' these can lag until the next digit press or save.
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
    ''' 1 means the last key press was clear on a focused box, so the next clear empties all nine
    ''' boxes. Any digit key or any box gaining focus sets it back to 0.
    ''' </summary>
    Private clrcounter As Integer = 0
    ''' <summary>
    ''' The save handler does its work only when this is 0. It is 1 while a save runs and goes back
    ''' to 0 when the save ends or hits a database error.
    ''' </summary>
    Private savecounter As Integer = 0
    ''' <summary>
    ''' These three values are written unchanged into each of the three rows a save inserts.
    ''' </summary>
    Private user_name As String
    Private workout_date As Date
    Private thisexercise As String
    ''' <summary>
    ''' Values bound to the three insert commands, with one set, weight and reps triple per row.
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
    ''' Counts CheckBox1 changes modulo 2: 0 means the next change autofills, and 1 means the next
    ''' change empties the boxes. It follows the number of changes rather than CheckState.
    ''' </summary>
    Private checkboxcounter As Integer = 0
    ' Database variables
    Dim SET1 As Integer
    ''' <summary>
    ''' Together with SET1, these hold the rows autofill reads. autofill resets them to 0 first.
    ''' </summary>
    Dim WEIGHT1 As Integer
    Dim REPS1 As Integer
    Dim SET2 As Integer
    Dim WEIGHT2 As Integer
    Dim REPS2 As Integer
    Dim SET3 As Integer
    Dim WEIGHT3 As Integer
    Dim REPS3 As Integer

    ''' <summary>
    ''' Builds the designer controls only. Nothing here reads the database, so the boxes start empty
    ''' until keypad input or autofill.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Runs a message loop with a new instance of this form as the main form, so closing that form
    ''' ends Application.Run.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New Reverse_Grip_Pull_Downs_Sheet)
    End Sub

    ''' <summary>
    ''' Opens a fresh WorkoutWizard. Any instance already held in formTracker.frmWorkoutWizard is
    ''' closed first and then replaced, so the field refers to the one shown below.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        End If

        formTracker.frmWorkoutWizard.Show()
    End Sub

    ''' <summary>
    ''' Gives TextBox1 focus so the keypad keys, which act only on a focused box, have a target from
    ''' the start.
    ''' </summary>
    Private Sub Reverse_Grip_Pull_Downs_Sheet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Digit key 1 appends "1" to the focused box. Both operands are strings, so + joins them, and
    ''' the result is then compared with 10000 as a number. Example: "1000" becomes "10001", which
    ''' is over 10000, so the box restarts as "1".
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Any digit press cancels a pending clear-all.
        clrcounter = 0


        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "1"
            ' The box text is converted to a number for this comparison, so it must hold digits
            ' only. Input from the keypad keeps it that way.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If
            ' Assigning Text to an Integer field converts it. After the check above the value is
            ' at most 10000.
            textbox1Value = TextBox1.Text
        End If
        ' The same append, limit and copy steps repeat for each of the other eight boxes. Only the
        ' box holding focus passes its check.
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
    ''' Digit key 2 follows the rules of key 1: append to the focused box, restart from "2" past
    ''' 10000, then copy into the matching field. Example: "5000" becomes "50002", which is over the
    ''' limit, so the box shows "2".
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
    ''' Digit key 3. Example: "999" becomes "9993", which is under 10000 and is kept. "9993" would
    ''' then become "99933", which restarts the box as "3".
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
    ''' Digit key 4. An empty box becomes "4", so a first press always starts a new number.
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
    ''' Digit key 5. Example: "2000" becomes "20005", which is over 10000, so the box restarts as
    ''' "5" and its field becomes 5.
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
    ''' Digit key 6, with the same append, 10000 limit and copy into the field as the other digit
    ''' keys.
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
    ''' Digit key 7. Example: "100" becomes "1007", which is under the limit and is kept with the
    ''' field set to 1007.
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
    ''' Digit key 8, with the same append, 10000 limit and copy steps as the other digit keys.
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
    ''' Digit key 9. Example: "9999" becomes "99999", which is over 10000, so the box restarts as
    ''' "9".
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
    ''' Digit key 0. Appending 0 multiplies the value by ten, so this key reaches the limit soonest.
    ''' "1000" becomes "10000" and stays, while "10000" becomes "100000" and restarts the box as
    ''' "0".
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
    ''' Clear key. The first press empties only the focused box and sets clrcounter to 1. A second
    ''' press, with no digit or focus change in between, empties all nine boxes and their fields and
    ''' moves focus to TextBox1.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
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
            ' If focus actually moves here, TextBox1's GotFocus handler also sets clrcounter to 0.
            TextBox1.Focus()
        End If

        ' These checks run after the clear-all branch in the same click. If TextBox1 reports focus
        ' by then, it is emptied again and clrcounter goes back to 1, so the next press clears
        ' everything again.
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
    ''' Entering a box cancels a pending clear-all. The second clear press therefore empties every
    ''' box only when it directly follows the first without a move.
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

    ''' <summary>
    ''' TextBox9 is the last box, and the next-box key wraps from it to TextBox1.
    ''' </summary>
    Private Sub TextBox9_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox9.GotFocus
        clrcounter = 0
    End Sub


    ''' <summary>
    ''' Next-box key: moves focus one step along TextBox1, TextBox2, TextBox3, TextBox4b, TextBox5,
    ''' TextBox6, TextBox7b, TextBox8, TextBox9, then back to TextBox1.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox11.Click

        ' Without this counter, focusing TextBox2 would make the TextBox2 check true in the same
        ' click, and focus would run down the whole chain to the wrap-around. The counter lets
        ' exactly one move happen per click.
        Dim tabCounter As Integer = 0
        If TextBox1.Focused And tabCounter = 0 Then
            TextBox2.Focus()
            tabCounter = 1
        End If
        If TextBox2.Focused And tabCounter = 0 Then
            TextBox3.Focus()
            tabCounter = 1
        End If
        If TextBox3.Focused And tabCounter = 0 Then
            TextBox4b.Focus()
            tabCounter = 1
        End If
        If TextBox4b.Focused And tabCounter = 0 Then
            TextBox5.Focus()
            tabCounter = 1
        End If
        If TextBox5.Focused And tabCounter = 0 Then
            TextBox6.Focus()
            tabCounter = 1
        End If
        If TextBox6.Focused And tabCounter = 0 Then
            TextBox7b.Focus()
            tabCounter = 1
        End If
        If TextBox7b.Focused And tabCounter = 0 Then
            TextBox8.Focus()
            tabCounter = 1
        End If
        If TextBox8.Focused And tabCounter = 0 Then
            TextBox9.Focus()
            tabCounter = 1
        End If
        If TextBox9.Focused And tabCounter = 0 Then
            ' Wrap-around: the ninth box leads back to the first.
            TextBox1.Focus()
            tabCounter = 1
        End If

    End Sub

    ''' <summary>
    ''' Save key. Writes the three lines as three rows of workout_ppc, then asks whether more sets
    ''' follow. It either clears the boxes for new input or clears them and hides the form.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        Dim result As MsgBoxResult
        ' The save body runs only while savecounter is 0.
        If savecounter = 0 Then

            'load up values
            'check fields for null values
            If TextBox1.Text = "" Then
                ' Blank boxes are saved as 0. Assigning the Integer 0 to Text stores "0", so the
                ' conversions below have a number to read.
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
            ''textbox values for workout form
            textbox1Value = TextBox1.Text
            ' Each box is re-read here rather than taken from the fields, because autofill writes
            ' only the box text. This way values that came from autofill are saved as shown.
            textbox2Value = TextBox2.Text
            textbox3Value = TextBox3.Text
            textbox4bValue = TextBox4b.Text
            textbox5Value = TextBox5.Text
            textbox6Value = TextBox6.Text
            textbox7bValue = TextBox7b.Text
            textbox8Value = TextBox8.Text
            textbox9Value = TextBox9.Text
            ' Marks a save in progress. Both the database-error path and the normal end set it
            ' back to 0.
            savecounter = 1

            'local variables
            exSet1 = textbox1Value
            ' Row one takes set, weight and reps from the first three boxes, row two from
            ' TextBox4b to TextBox6, and row three from TextBox7b to TextBox9.
            exWeight1 = textbox2Value
            exReps1 = textbox3Value
            exSet2 = textbox4bValue
            exWeight2 = textbox5Value
            exReps2 = textbox6Value
            exSet3 = textbox7bValue
            exWeight3 = textbox8Value
            exReps3 = textbox9Value
            'testing section
            exSet1 = textbox1Value
            exWeight1 = textbox2Value
            exReps1 = textbox3Value
            exSet2 = textbox4bValue
            exWeight2 = textbox5Value
            exReps2 = textbox6Value
            exSet3 = textbox7bValue
            exWeight3 = textbox8Value
            exReps3 = textbox9Value

            ' Today carries no time of day, so every set saved on one day gets the same date
            ' value. Autofill orders by this column, so it orders two sessions on the same day
            ' only by exercise_id.
            workout_date = System.DateTime.Today
            ' Every row from this form is stored under this fixed user_name value.
            user_name = "xxx"
            ' autofill filters on this exact string, so the two must match, within the
            ' 35-character parameter size, for saved rows to be found.
            thisexercise = "Reverse-Grip Pull Downs"
            ' Declared outside the Try so the Finally block can reach it.
            Dim SQLCon As SqlCeConnection = Nothing
            Try
                ' Path of the SQL Server Compact database file on the device. autofill opens the
                ' same file.
                SQLCon = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
                ' All three commands come from this one connection and run on it in turn once it
                ' is opened.
                Dim SQLCmd1 As SqlCeCommand = SQLCon.CreateCommand
                Dim SQLCmd2 As SqlCeCommand = SQLCon.CreateCommand
                Dim SQLCmd3 As SqlCeCommand = SQLCon.CreateCommand
                ''should enter new record to database
                SQLCmd1.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " & _
                "Values (?,?,?,?,?,?)"
                ' The ? markers are positional, so the Add calls must follow the order of the
                ' column list. The names serve only the Item lookups that set the values.
                SQLCmd1.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                SQLCmd1.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                SQLCmd1.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                SQLCmd1.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                SQLCmd1.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                SQLCmd1.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                SQLCmd1.Parameters.Item("user_name").Value = user_name
                SQLCmd1.Parameters.Item("date").Value = workout_date
                SQLCmd1.Parameters.Item("exercise").Value = thisexercise
                SQLCmd1.Parameters.Item("set_number").Value = exSet1
                SQLCmd1.Parameters.Item("weight").Value = exWeight1
                SQLCmd1.Parameters.Item("reps").Value = exReps1
                ' Opened only after the first command is built. The first ExecuteNonQuery must
                ' come after this call.
                SQLCon.Open()
                ' The inserts run one at a time with no transaction. If the second or third fails,
                ' the rows already inserted stay in the table.
                SQLCmd1.ExecuteNonQuery()
                ' SQLCmd2 and SQLCmd3 repeat the same statement and parameter list, bound to the
                ' second and third row values.
                SQLCmd2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " & _
                "Values (?,?,?,?,?,?)"
                SQLCmd2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                SQLCmd2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                SQLCmd2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                SQLCmd2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                SQLCmd2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                SQLCmd2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                SQLCmd2.Parameters.Item("user_name").Value = user_name
                SQLCmd2.Parameters.Item("date").Value = workout_date
                SQLCmd2.Parameters.Item("exercise").Value = thisexercise
                SQLCmd2.Parameters.Item("set_number").Value = exSet2
                SQLCmd2.Parameters.Item("weight").Value = exWeight2
                SQLCmd2.Parameters.Item("reps").Value = exReps2
                SQLCmd2.ExecuteNonQuery()
                SQLCmd3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " & _
                "Values (?,?,?,?,?,?)"
                SQLCmd3.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                SQLCmd3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                SQLCmd3.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                SQLCmd3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                SQLCmd3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                SQLCmd3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                SQLCmd3.Parameters.Item("user_name").Value = user_name
                SQLCmd3.Parameters.Item("date").Value = workout_date
                SQLCmd3.Parameters.Item("exercise").Value = thisexercise
                SQLCmd3.Parameters.Item("set_number").Value = exSet3
                SQLCmd3.Parameters.Item("weight").Value = exWeight3
                SQLCmd3.Parameters.Item("reps").Value = exReps3
                SQLCmd3.ExecuteNonQuery()
            Catch ex As SqlCeException
                ' On a database error, the message names the exercise and adds the library's text.
                ' savecounter returns to 0 so save can be pressed again, and the typed values stay
                ' in the boxes.
                MsgBox("Your " + thisexercise + " sets could not be saved. " + ex.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                savecounter = 0
                ' Exit Sub skips the prompt and the clearing, but the Finally block still runs, so
                ' the connection is closed on this path too.
                Exit Sub
            Finally
                ' Closes the connection only if it is open. The error path can reach here before
                ' Open was called.
                If SQLCon.State = ConnectionState.Open Then
                    SQLCon.Close()
                End If
            End Try

            'ask them if they want to do another exercise
            result = MsgBox("Your " + thisexercise + " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton1, _
            "Workout Wizard")
            ' Yes clears all nine boxes and their fields and unchecks CheckBox1, so the next line
            ' of sets starts empty while the form stays on screen.
            If result = MsgBoxResult.Yes Then
                ' User chose Yes.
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
                ' checkboxcounter is 1, so the handler empties the boxes again and resets the
                ' counter to 0, and the next check autofills.
                CheckBox1.CheckState = CheckState.Unchecked
                TextBox1.Focus()

            End If

            ' No does the same clearing, then hides the form rather than closing it, so this
            ' instance and its fields remain.
            If result = MsgBoxResult.No Then
                ' User chose No.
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
            ' Reached after either answer, so another save can start.
            savecounter = 0
        End If
    End Sub

    ''' <summary>
    ''' Alternates between autofill and clearing on each change of CheckBox1. Example: a check with
    ''' checkboxcounter at 0 runs autofill and sets it to 1, then an uncheck empties the boxes and
    ''' fields and sets it back to 0.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        If (checkboxcounter = 0) Then
            ' The counter is raised only after autofill returns. If autofill throws, the counter
            ' stays 0 and the next change tries autofill again.
            autofill()
            checkboxcounter += 1
            Exit Sub
        End If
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
        ' Focus returns to the first box so keypad input can start again.
        TextBox1.Focus()
        checkboxcounter = 0
    End Sub
    ''' <summary>
    ''' Loads the three lines of the last save for this exercise into the nine boxes, each in its
    ''' own line, and shows zero values as blanks.
    ''' </summary>
    Sub autofill()

        ' 1-based position of the row being read. Position 1 fills the third line, 2 the second
        ' and 3 the first.
        Dim fillCheck As Integer = 1
        ' Date of the newest row, set from the first row and compared with every row after it.
        Dim lastDate As Date

        ' Set here as well because the query reads thisexercise, and otherwise only the save
        ' handler assigns it.
        thisexercise = "Reverse-Grip Pull Downs"
        ' Any line the query does not reach keeps these zeros and is shown blank below.
        SET1 = 0 : WEIGHT1 = 0 : REPS1 = 0
        SET2 = 0 : WEIGHT2 = 0 : REPS2 = 0
        SET3 = 0 : WEIGHT3 = 0 : REPS3 = 0
        'clear textboxes
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""
        ' Database variables
        Dim myCmd As SqlCeCommand
        Dim myConn As SqlCeConnection
        Dim myReader As SqlCeDataReader

        ' Same database file as the save handler. There is no Try here, so an error while opening
        ' or reading passes up to CheckBox1_CheckStateChanged.
        myConn = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")

        myConn.Open()               'opens up database with necessary parameters 
        ' Rows come newest date first, then newest row first, so the first three are the last
        ' save, its third line first; rows saved blank (0, 0, 0) are read too. No user_name filter
        ' is applied.
        Dim Select_statement As String = "SELECT date,set_number,weight,reps " & _
                                         "FROM workout_ppc WHERE "

        ' The ? is bound to the exercise parameter added below, so only rows with this exact
        ' exercise name are read.
        Select_statement = Select_statement & "(exercise = ?"
        ' exercise_id DESC breaks ties between rows that share a date, which covers every row
        ' saved on the same day.
        Select_statement = Select_statement & ") " & _
                                           " ORDER BY date DESC,exercise_id DESC"
        myCmd = New SqlCeCommand(Select_statement, myConn)
        myCmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        ' The value must be set before ExecuteReader, which sends it with the query.
        myCmd.Parameters.Item("exercise").Value = thisexercise

        myReader = myCmd.ExecuteReader() ' Creates a database reader object

        ' This loop iterates through each row in the database

        While myReader.Read()
            ' Only the first three rows are used. fillCheck keeps counting past 3, but later rows
            ' are ignored. Reading stops at the first row of an older date.
            If fillCheck = 1 Then lastDate = myReader.Item("date")
            ' Example: two saves today give six rows dated today. Rows 1 to 3 fill the boxes, and
            ' rows 4 to 6 only raise fillCheck to 7. With one save today and older rows below it,
            ' the fourth row ends the loop.
            If myReader.Item("date") <> lastDate Then Exit While
            ' If the latest day holds fewer than three rows, the lines with no row keep their
            ' zeros. Example: with two rows, the third and second lines are filled and the first
            ' line stays blank.
            If fillCheck = 3 Then
                ' CInt converts the column value read from the database.
                SET1 = CInt(myReader.Item("set_number"))
                WEIGHT1 = CInt(myReader.Item("weight"))
                REPS1 = CInt(myReader.Item("reps"))
            ElseIf fillCheck = 2 Then
                SET2 = CInt(myReader.Item("set_number"))
                WEIGHT2 = CInt(myReader.Item("weight"))
                REPS2 = CInt(myReader.Item("reps"))
            ElseIf fillCheck = 1 Then
                SET3 = CInt(myReader.Item("set_number"))
                WEIGHT3 = CInt(myReader.Item("weight"))
                REPS3 = CInt(myReader.Item("reps"))
            End If

            fillCheck += 1
        End While

        ' The reader is closed before its connection.
        myReader.Close()

        myConn.Close()
        ' fillCheck is still 1 when no row was read.
        If fillCheck = 1 Then
            ' The message is only informative. The code below still runs and, with every value at
            ' 0, leaves all the boxes blank.
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
        End If
        'set value to blank so that 0 is not displayed to user
        TextBox1.Text = SET1
        ' Text now holds the number as a string, and comparing it with 0 converts it back. A saved
        ' 0 therefore shows as an empty box, just like a line with no row.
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
        'second set
        TextBox4b.Text = SET2
        ' Second line: TextBox4b, TextBox5 and TextBox6 take the second row read back.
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
        'third set
        TextBox7b.Text = SET3
        ' Third line: filled from the first row the reader returned, which is the newest one.
        If TextBox7b.Text = 0 Then
            TextBox7b.Text = ""
        End If
        TextBox8.Text = WEIGHT3
        If TextBox8.Text = 0 Then
            TextBox8.Text = ""
        End If
        ' Only box text is set here. The integer value fields keep their earlier values until a
        ' digit key or a save reads the boxes again.
        TextBox9.Text = REPS3
        If TextBox9.Text = 0 Then
            TextBox9.Text = ""
        End If

    End Sub
End Class
