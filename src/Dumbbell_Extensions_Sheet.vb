' Runs a data-entry form for one exercise. Nine boxes form three lines of set number, weight and
' reps, and they are filled by clicking picture-box digit keys rather than by typing. Each digit
' handler appends to whichever box has focus and mirrors that box into a matching integer field.
' The backspace key, the tab key and the GotFocus handlers share the clrcounter flag, so a second
' backspace in a row clears every box. The save key writes the three lines as three rows of the
' workout_ppc table in a local SQL Server Compact database under today's date, then clears the
' form and either stays open or hides it. Checking the check box calls autofill to read back the
' rows of the last save for this exercise, and unchecking it clears the boxes again.
Imports System.Data
Imports System.Data.SqlServerCe

''' <summary>
''' Holds the form state in fields as well as in the controls. Every handler that changes a box also
''' updates that box's textboxNValue field, and the save handler reloads all those fields from the
''' box text before it writes anything.
''' </summary>
Public Class Dumbbell_Extensions_Sheet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Integer copy of TextBox1, the set number of the first line. The digit keys set it, backspace
    ''' and the clear paths zero it, and save reloads it from the text. The eight fields below
    ''' follow the same pattern for their own boxes, with 4b and 7b opening the second and third
    ''' lines.
    ''' </summary>
    Dim textbox1Value As Integer
    Dim textbox2Value As Integer
    Dim textbox3Value As Integer
    Dim textbox4bValue As Integer
    Dim textbox5Value As Integer
    Dim textbox6Value As Integer
    Dim textbox7bValue As Integer
    Dim textbox8Value As Integer
    Dim textbox9Value As Integer
    ''' <summary>
    ''' Backspace state. At 0, the next backspace clears only the focused box. At 1, the previous
    ''' key was a backspace and the next one clears all nine. Every digit key and every box's
    ''' GotFocus handler set it back to 0.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' Guards the save handler. It is set to 1 while a save runs and reset to 0 after the prompt
    ''' and when an insert fails, so the body is skipped if the handler is entered again before it
    ''' finishes.
    ''' </summary>
    Dim savecounter As Integer = 0 ' always must zero it out
    ''' <summary>
    ''' user_name, workout_date and thisexercise are the shared column values written into each of
    ''' the three inserted rows. thisexercise is also the only filter autofill uses when it reads
    ''' rows back.
    ''' </summary>
    Dim user_name As String
    Dim workout_date As Date
    Dim thisexercise As String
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
    ''' Tracks the check box. At 0, the next state change fills the boxes from the database; at 1,
    ''' it clears them. So it mirrors the checked state as long as the box starts unchecked.
    ''' </summary>
    Dim checkboxcounter As Integer = 0 'zero this out when form starts
    ''' <summary>
    ''' Values of the last session read by autofill, which sets them to 0 before it reads.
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

    ''' <summary>
    ''' Builds the controls through InitializeComponent before any handler can run. Every field
    ''' keeps its declared initial value, so clrcounter, savecounter and checkboxcounter all start
    ''' at 0.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Entry point when this form is the startup object. Application.Run shows a new instance and
    ''' keeps the message loop running until that form closes.
    ''' </summary>
    Shared Sub Main()
        Application.Run(New Dumbbell_Extensions_Sheet)
    End Sub

    ''' <summary>
    ''' Replaces any open WorkoutWizard with a fresh one. An instance already held in formTracker is
    ''' closed first, so only the newly created one is stored there and shown.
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

    Private Sub Dumbbell_Extensions_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Digit key 1. Only the box that currently has focus receives the digit, so the handler relies
    ''' on the text box keeping focus while the picture is clicked; if no box is focused, nothing
    ''' changes. Each branch appends the digit, restarts the box at the single digit when the number
    ''' would exceed 10000, and stores the result in the matching integer field.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Any digit cancels a pending clear-all, so backspace, digit, backspace clears only the
        ' focused box and not all nine.
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "1"
            ' The text is converted to a number for this comparison. Example: "1000" plus "1"
            ' gives 10001, which is above 10000, so the box restarts as "1". "1000" plus "0" gives
            ' 10000, which is kept.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If

            ' The assignment converts the text to Integer. The limit above keeps the value at most
            ' 10000, well inside Integer range.
            textbox1Value = TextBox1.Text ' needed for the Write Table Button

        End If

        ' Focused is true for at most one control at a time, and nothing in these blocks moves
        ' focus, so at most one of the nine blocks runs per click.
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "1"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "1"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "1"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "1"
            End If
            textbox3Value = TextBox3.Text
        End If

        ' TextBox4b opens the second line; its value is saved as that line's set number.
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "1"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "1"
            End If
            textbox4bValue = TextBox4b.Text
        End If


        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "1"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "1"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "1"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "1"
            End If
            textbox6Value = TextBox6.Text
        End If


        ' TextBox7b opens the third line; its value becomes that line's set number on save.
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "1"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "1"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "1"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "1"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "1"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "1"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit key 2, same pattern as key 1. Example: with "125" in the focused box, a press gives
    ''' "1252". That is not above 10000, so it is kept and stored as 1252.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "2"
            ' Example: "5000" becomes "50002", which is above 10000, so the box restarts as "2".
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "2"
            End If

            textbox1Value = TextBox1.Text ' needed for the Write Table Button

        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "2"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "2"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "2"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "2"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "2"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "2"
            End If
            textbox4bValue = TextBox4b.Text
        End If


        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "2"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "2"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "2"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "2"
            End If
            textbox6Value = TextBox6.Text
        End If


        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "2"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "2"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "2"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "2"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "2"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "2"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit key 3, same pattern. Example: an empty box becomes "3". The comparison never sees an
    ''' empty string, because the digit is appended first.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "3"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "3"
            End If

            textbox1Value = TextBox1.Text ' needed for the Write Table Button

        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "3"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "3"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "3"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "3"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "3"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "3"
            End If
            textbox4bValue = TextBox4b.Text
        End If


        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "3"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "3"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "3"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "3"
            End If
            textbox6Value = TextBox6.Text
        End If


        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "3"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "3"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "3"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "3"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "3"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "3"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit key 4, same pattern. Example: "2500" becomes "25004", which is above 10000, so the box
    ''' restarts as "4" and its field holds 4.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "4"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "4"
            End If

            textbox1Value = TextBox1.Text ' needed for the Write Table Button

        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "4"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "4"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "4"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "4"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "4"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "4"
            End If
            textbox4bValue = TextBox4b.Text
        End If


        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "4"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "4"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "4"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "4"
            End If
            textbox6Value = TextBox6.Text
        End If


        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "4"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "4"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "4"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "4"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "4"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "4"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "5"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "5"
            End If

            textbox1Value = TextBox1.Text ' needed for the Write Table Button

        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "5"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "5"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "5"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "5"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "5"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "5"
            End If
            textbox4bValue = TextBox4b.Text
        End If


        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "5"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "5"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "5"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "5"
            End If
            textbox6Value = TextBox6.Text
        End If


        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "5"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "5"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "5"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "5"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "5"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "5"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit key 6, same pattern. Example: "999" becomes "9996", within the limit, so it is kept;
    ''' one more digit would pass 10000 and restart the box.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "6"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "6"
            End If

            textbox1Value = TextBox1.Text ' needed for the Write Table Button

        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "6"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "6"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "6"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "6"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "6"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "6"
            End If
            textbox4bValue = TextBox4b.Text
        End If


        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "6"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "6"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "6"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "6"
            End If
            textbox6Value = TextBox6.Text
        End If


        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "6"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "6"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "6"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "6"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "6"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "6"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "7"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "7"
            End If

            textbox1Value = TextBox1.Text ' needed for the Write Table Button

        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "7"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "7"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "7"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "7"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "7"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "7"
            End If
            textbox4bValue = TextBox4b.Text
        End If


        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "7"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "7"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "7"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "7"
            End If
            textbox6Value = TextBox6.Text
        End If


        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "7"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "7"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "7"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "7"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "7"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "7"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit key 8, same pattern. Example: "10000" becomes "100008", which is above the limit, so
    ''' the box restarts as "8".
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "8"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "8"
            End If

            textbox1Value = TextBox1.Text ' needed for the Write Table Button

        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "8"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "8"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "8"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "8"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "8"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "8"
            End If
            textbox4bValue = TextBox4b.Text
        End If


        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "8"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "8"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "8"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "8"
            End If
            textbox6Value = TextBox6.Text
        End If


        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "8"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "8"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "8"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "8"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "8"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "8"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit key 9, same pattern. Example: "1000" becomes "10009" and restarts as "9", while "999"
    ''' becomes "9999" and is kept.
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "9"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "9"
            End If

            textbox1Value = TextBox1.Text ' needed for the Write Table Button

        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "9"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "9"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "9"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "9"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "9"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "9"
            End If
            textbox4bValue = TextBox4b.Text
        End If


        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "9"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "9"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "9"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "9"
            End If
            textbox6Value = TextBox6.Text
        End If


        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "9"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "9"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "9"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "9"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "9"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "9"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit key 0. A leading zero stays in the text: an empty box becomes "0", then "05" after key
    ''' 5, and its integer field holds 5. For the limit, "1000" becomes "10000", which equals 10000
    ''' and is kept, while "2000" becomes "20000" and the box restarts as "0".
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "0"
            ' When the limit is passed, the box restarts as "0", so its integer field becomes 0,
            ' the same value an empty box is saved with.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "0"
            End If

            textbox1Value = TextBox1.Text ' needed for the Write Table Button

        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "0"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "0"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "0"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "0"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "0"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "0"
            End If
            textbox4bValue = TextBox4b.Text
        End If


        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "0"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "0"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "0"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "0"
            End If
            textbox6Value = TextBox6.Text
        End If


        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "0"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "0"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "0"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "0"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "0"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "0"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub


    ''' <summary>
    ''' Backspace key with a two-step clear. The first press empties only the focused box and sets
    ''' clrcounter to 1. A second press before any digit or focus change finds clrcounter at 1 and
    ''' empties all nine boxes and their integer fields.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        ' Add a counter which checks to see if the BackSpace button has been previously pressed - if yes then change to Clear All feature and reset the clrcounter to 0
        If clrcounter = 1 Then ' clear everything if this is true
            ' Clear-all branch: every box and field is reset, the flag goes back to 0, and focus
            ' returns to the first box.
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
            ' After this focus call, TextBox1 has focus, so the TextBox1 block below also runs,
            ' empties it again and sets clrcounter back to 1. A further press therefore clears all
            ' nine once more.
            TextBox1.Focus()
        End If
        ' adds a Clear BackSpace feature if a textbox is active/has focus

        If TextBox1.Focused = True Then
            ' Single-box branch: it empties the focused box, zeroes its field and arms the
            ' clear-all for the next press. With no box focused, nothing is cleared and clrcounter
            ' keeps its value.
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
    ''' Moving into any box resets clrcounter, so a backspace left pending in another box does not
    ''' turn into a clear-all here. The nine GotFocus handlers below all do the same.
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
    ''' Tab key. It moves focus one box forward in the order 1, 2, 3, 4b, 5, 6, 7b, 8, 9, and wraps
    ''' from 9 back to 1.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        'textbox focus logic which directs tabs from one textbox to the next 
        Dim tabcounter As Integer = 0

        ' tabcounter is local and starts at 0 on each click. It stops the chain of checks from
        ' moving focus more than once: after TextBox1 hands focus to TextBox2, the next check
        ' would otherwise see TextBox2 focused and move on again. Example: focus in TextBox3 goes
        ' to TextBox4b, tabcounter becomes 1, and the six remaining checks fail.
        If TextBox1.Focused = True And tabcounter = 0 Then 'Must add conditions which keep the tab from switching focus all over the place without completing the line  - tabcounter implemented for this purpose
            TextBox2.Focus()
            tabcounter = 1
        End If
        If TextBox2.Focused = True And tabcounter = 0 Then
            TextBox3.Focus()
            tabcounter = 1
        End If
        If TextBox3.Focused = True And tabcounter = 0 Then
            TextBox4b.Focus()
            tabcounter = 1
        End If
        If TextBox4b.Focused = True And tabcounter = 0 Then
            TextBox5.Focus()
            tabcounter = 1
        End If
        If TextBox5.Focused = True And tabcounter = 0 Then
            TextBox6.Focus()
            tabcounter = 1
        End If
        If TextBox6.Focused = True And tabcounter = 0 Then
            TextBox7b.Focus()
            tabcounter = 1
        End If
        If TextBox7b.Focused = True And tabcounter = 0 Then
            TextBox8.Focus()
            tabcounter = 1
        End If
        If TextBox8.Focused = True And tabcounter = 0 Then
            TextBox9.Focus()
            tabcounter = 1
        End If
        ' The wrap from TextBox9 to TextBox1 is checked last, so a move made earlier in the same
        ' click cannot reach it while tabcounter is 1. With no box focused, no check passes and
        ' focus stays where it is.
        If TextBox9.Focused = True And tabcounter = 0 Then
            TextBox1.Focus()
            tabcounter = 1
        End If
    End Sub

    ''' <summary>
    ''' Save key. It turns the nine boxes into three rows of workout_ppc, then asks whether more
    ''' sets follow. The steps run in this order: empty boxes are set to 0, the text is copied into
    ''' the integer fields and the per-line ex fields, and only then are the commands bound and run.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        'Use a savecounter integer to avoid data duplication
        If savecounter = 0 Then
            ' Set before any work, so a second entry into this handler skips the body until
            ' savecounter returns to 0, either at the end or in the Catch.
            savecounter = 1

            If TextBox1.Text = "" Then ' Without this the program crashes due to empty strings going into the textbox with Tag Value 
                ' An empty box becomes "0" so the Integer conversions below succeed. An untouched
                ' line is therefore saved as set 0, weight 0, reps 0.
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
            ' The fields are reloaded from the text here because autofill writes only to the
            ' boxes. Without this step, values shown by autofill would be saved as whatever the
            ' fields last held.
            textbox1Value = TextBox1.Text
            textbox2Value = TextBox2.Text
            textbox3Value = TextBox3.Text

            textbox4bValue = TextBox4b.Text
            textbox5Value = TextBox5.Text
            textbox6Value = TextBox6.Text

            textbox7bValue = TextBox7b.Text
            textbox8Value = TextBox8.Text
            textbox9Value = TextBox9.Text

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

            ' Date.Today has no time part, so every save on the same day gets the same date. The
            ' recall query then tells those saves apart by exercise_id, not by date.
            workout_date = Date.Today

            ' Holds the Yes or No answer to the prompt shown after the inserts succeed.
            Dim response As MsgBoxResult
            Dim mycon As SqlCeConnection
            Dim wktoday As Date = workout_date

            ' for testing purposes user_name is nonexistant for this first pass 

            user_name = "xxx"
            ' Fixed name under which the rows are saved. autofill filters on the same text, so the
            ' two strings must stay identical for a save to be found again.
            thisexercise = "Dumbbell Extensions"

            mycon = Nothing
            Try
                ' One connection serves all three inserts. The commands are created before it is
                ' opened, and it is opened only just before the first execute.
                mycon = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
                ' Three separate commands, one per row, each with its own parameter set.
                Dim wkout_command As SqlCeCommand = mycon.CreateCommand()
                Dim wkout_command2 As SqlCeCommand = mycon.CreateCommand()
                Dim wkout_command3 As SqlCeCommand = mycon.CreateCommand()

                ' Each ? is a positional placeholder, and SqlCe binds the parameters in the order
                ' they are added. The Add calls must therefore follow the column list user_name,
                ' date, exercise, set_number, weight, reps.
                wkout_command.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                ' The sizes 30 and 35 bound the text sent for user_name and exercise; "Dumbbell
                ' Extensions" fits well within 35.
                wkout_command.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                wkout_command.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                wkout_command.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                wkout_command.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                wkout_command.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                wkout_command.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                wkout_command.Parameters("user_name").Value = user_name
                wkout_command.Parameters("date").Value = workout_date
                wkout_command.Parameters("exercise").Value = thisexercise
                wkout_command.Parameters("set_number").Value = exSet1
                wkout_command.Parameters("weight").Value = exWeight1
                wkout_command.Parameters("reps").Value = exReps1
                ' Opened here, after the first command is fully bound. The second and third
                ' commands run on the same open connection.
                mycon.Open()
                ' No transaction wraps the three inserts, so if a later insert fails, the rows
                ' already written stay in the table.
                wkout_command.ExecuteNonQuery()

                wkout_command2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                wkout_command2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                wkout_command2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                wkout_command2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                wkout_command2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                wkout_command2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                wkout_command2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                wkout_command2.Parameters("user_name").Value = user_name
                wkout_command2.Parameters("date").Value = workout_date
                wkout_command2.Parameters("exercise").Value = thisexercise
                wkout_command2.Parameters("set_number").Value = exSet2
                wkout_command2.Parameters("weight").Value = exWeight2
                wkout_command2.Parameters("reps").Value = exReps2

                wkout_command2.ExecuteNonQuery()

                wkout_command3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                wkout_command3.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                wkout_command3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                wkout_command3.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                wkout_command3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                wkout_command3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                wkout_command3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                wkout_command3.Parameters("user_name").Value = user_name
                wkout_command3.Parameters("date").Value = workout_date
                wkout_command3.Parameters("exercise").Value = thisexercise
                wkout_command3.Parameters("set_number").Value = exSet3
                wkout_command3.Parameters("weight").Value = exWeight3
                wkout_command3.Parameters("reps").Value = exReps3

                wkout_command3.ExecuteNonQuery()

            Catch ex As SqlCeException
                ' On a database error, the user sees the message and savecounter is reset so the
                ' key can be pressed again. Exit Sub skips the prompt, and the Finally block still
                ' runs first. The boxes keep their text, now with 0 in any that were empty.
                MsgBox("Your " & thisexercise & " sets could not be saved. " & ex.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                savecounter = 0
                Exit Sub
            Finally
                ' Runs on success and on the handled error alike. The connection is closed only if
                ' Open was reached.
                If mycon.State = ConnectionState.Open Then
                    mycon.Close()
                End If
            End Try
            ' Reached only after all three inserts succeed.
            response = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")
            ' Yes and No both clear the grid the same way; only the No branch hides the form.
            If response = MsgBoxResult.Yes Then
                ' Yes: clear every box and field, and return focus to the first box for the next
                ' three lines.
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
                ' Setting Unchecked fires CheckStateChanged only when the box was checked. That
                ' handler then takes its clear branch and returns checkboxcounter to 0, keeping
                ' the counter in step with the box for the next check.
                CheckBox1.CheckState = CheckState.Unchecked
                TextBox1.Focus()
            End If
            If response = MsgBoxResult.No Then
                ' No: the same clearing, then the form is hidden rather than closed, so this
                ' instance keeps its fields and controls.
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
            ' Reset on the success path so the next save can run.
            savecounter = 0
        End If
    End Sub

    ''' <summary>
    ''' Toggles between filling and clearing. With checkboxcounter at 0, it calls autofill and moves
    ''' to 1; otherwise it empties all nine boxes and fields and returns to 0. The counter, not
    ''' CheckState, decides the branch, so any change of state, by the user or by code, flips the
    ''' action.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        If checkboxcounter = 0 Then
            ' autofill sets only the box text, not the textboxNValue fields; the save handler
            ' rereads the text before it writes.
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
            ' Focus returns to the first box so the digit keys work without first tapping a box.
            TextBox1.Focus()
            checkboxcounter = 0
        End If

    End Sub

    ''' <summary>
    ''' Fills the nine boxes from the three lines of the last save for this exercise.
    ''' </summary>
    Sub autofill()
        ' mycmd, mycon and myread are local, so each call opens and closes its own connection.
        Dim mycmd As SqlCeCommand
        Dim mycon As SqlCeConnection
        Dim myread As SqlCeDataReader
        ' setcounter counts rows read, starting at 1. After the loop, a value of 1 means the query
        ' returned nothing.
        Dim setcounter As Integer = 1
        thisexercise = "Dumbbell Extensions"
        ' All nine values start at 0, so any slot with no matching row shows empty after the
        ' display step below.
        SET1 = 0
        WEIGHT1 = 0
        REPS1 = 0
        SET2 = 0
        WEIGHT2 = 0
        REPS2 = 0
        SET3 = 0
        WEIGHT3 = 0
        REPS3 = 0

        ' The boxes are emptied before the query, so no old text remains if the read fails or
        ' finds nothing.
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""
        ' A separate connection to the same database file the save handler writes.
        mycon = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        myread = Nothing
        Try
        ' If Open or the query throws, the Finally block closes what was opened and the exception
        ' leaves autofill with the boxes empty.
        mycon.Open()

        ' Blank lines are saved with set, weight and reps of 0, and those rows are read too.
        ' Example: one day saved (1,20,10), (2,20,8) and a blank line. They come back as
        ' (1,20,10), (2,20,8), and the third row of boxes shows empty.
        Dim strSQLcomdSTRING As String = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        strSQLcomdSTRING = strSQLcomdSTRING & "(exercise = ?"
        ' The ? is bound by position to the single exercise parameter added below.
        strSQLcomdSTRING = strSQLcomdSTRING & ")  ORDER BY date DESC,exercise_id DESC"
        ' The exercise text is the only filter, so rows saved under any user_name are considered.
        mycmd = New SqlCeCommand(strSQLcomdSTRING, mycon)
        ' Same type and size as the exercise parameter of the inserts.
        mycmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        mycmd.Parameters("exercise").Value = thisexercise
        myread = mycmd.ExecuteReader()
        ' Only the first three rows are used; later rows are read and ignored. Rows are ordered
        ' newest date first and then newest row first, so "last session" means the last save,
        ' its third line first. If that date has fewer than three rows, the remaining slots stay
        ' empty, since a row of an earlier date ends the loop.
        Dim lastDate As Date
        ' Read advances one row per pass and returns False after the last row, which also ends the
        ' loop when fewer than three rows exist.
        While myread.Read()

            ' Stops at the first row whose date differs from the first row's date. lastDate is set
            ' on the first row, so this test only applies from the second row on. Example: rows
            ' dated today, today, today, yesterday fill three lines and end at the fourth.
            If setcounter > 1 AndAlso CDate(myread("date")) <> lastDate Then Exit While
            If setcounter = 3 Then
                SET1 = CInt(myread("set_number"))
                WEIGHT1 = CInt(myread("weight"))
                REPS1 = CInt(myread("reps"))
            ElseIf setcounter = 2 Then
                SET2 = CInt(myread("set_number"))
                WEIGHT2 = CInt(myread("weight"))
                REPS2 = CInt(myread("reps"))
            ElseIf setcounter = 1 Then
                ' The first row fixes the date against which every later row is compared.
                lastDate = CDate(myread("date"))
                SET3 = CInt(myread("set_number"))
                WEIGHT3 = CInt(myread("weight"))
                REPS3 = CInt(myread("reps"))
            End If

            ' Incremented for every row the loop keeps going on, including rows past the third,
            ' which match no slot.
            setcounter = setcounter + 1

        End While
        Finally
            ' myread stays Nothing if ExecuteReader was not reached, so it is closed only when it
            ' exists. The connection is closed on every path.
            If Not myread Is Nothing Then
                myread.Close()
            End If
            mycon.Close()
        End Try

        ' This message appears only when no row was read.
        If setcounter = 1 Then
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
        End If

        ' Each value is shown as text, and a value of 0 is turned back into an empty box; the
        ' comparison treats "0" as the number 0. Example: a saved blank line of (0,0,0) shows
        ' three empty boxes, and a real weight of 0 also shows empty.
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
