' A data-entry form for one exercise, with nine boxes that hold set number, weight and reps for
' three lines. On-screen digit pictures type into whichever box has focus, one picture clears
' boxes and another moves focus around the boxes. Saving parses the boxes and inserts one row per
' line into the workout_ppc table of a SQL Server Compact database. It then asks whether more sets
' follow, and either clears the boxes or hides the form. A check box alternately fills the boxes
' from the newest saved rows for the same exercise through autofill and empties them again. The
' integer fields mirror the box text, and clrcounter, savecounter and checkboxcounter carry state
' from one click to the next.
Imports System.Data.SqlServerCe

''' <summary>
''' All state lives in instance fields of the form, so it survives Hide() and is lost only when the
''' instance is discarded.
''' </summary>
Public Class Cable_Adductors_Sheet

    ''' <summary>
    ''' Numeric copies of the nine boxes. Going by the save mapping, TextBox1, TextBox2 and TextBox3
    ''' are set, weight and reps of line one, TextBox4b, TextBox5 and TextBox6 of line two, and
    ''' TextBox7b, TextBox8 and TextBox9 of line three. Digit and clear handlers keep these in step
    ''' with the text, but autofill changes only the text, and the save reparses every box before
    ''' use.
    ''' </summary>
    Dim textbox1Value As Int32
    Dim textbox2Value As Int32
    Dim textbox3Value As Int32
    Dim textbox4bValue As Int32
    Dim textbox5Value As Int32
    Dim textbox6Value As Int32
    Dim textbox7bValue As Int32
    Dim textbox8Value As Int32
    Dim textbox9Value As Int32
    ''' <summary>
    ''' Two-step clear state. A value of 1 means the last clear press emptied the focused box and no
    ''' digit press or focus change has happened since, so the next clear press empties all nine
    ''' boxes. Digit presses and every GotFocus handler set it back to 0.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' Set to 1 while a save is running and back to 0 when the save fails or finishes, so a save
    ''' click that arrives while it is 1 does nothing.
    ''' </summary>
    Dim savecounter As Integer = 0
    ''' <summary>
    ''' These three values are bound to the user_name, date and exercise parameters of each of the
    ''' three inserts. They are set just before the inserts run.
    ''' </summary>
    Dim user_name As String
    Dim workout_date As Date
    Dim thisexercise As String
    ''' <summary>
    ''' Per-line values handed to the inserts: line one goes to the first insert, line two to the
    ''' second and line three to the third.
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
    ''' Parity of CheckBox1 changes, not its actual check state. At 0 the next change fills the
    ''' boxes through autofill, and at 1 the next change empties them.
    ''' </summary>
    Dim checkboxcounter As Integer = 0
    ''' <summary>
    ''' Last-session values filled by autofill with the three lines of the last save.
    ''' </summary>
    Dim SET1, WEIGHT1, REPS1 As Integer
    Dim SET2, WEIGHT2, REPS2 As Integer
    Dim SET3, WEIGHT3, REPS3 As Integer

    ''' <summary>
    ''' Entry point that runs a new instance of this form as the application's main window, with its
    ''' own message loop.
    ''' </summary>
    Shared Sub Main()
        Application.Run(New Cable_Adductors_Sheet)
    End Sub 'Main

    ''' <summary>
    ''' Always gives a fresh WorkoutWizard. An existing instance held in
    ''' formTracker.frmWorkoutWizard is closed and replaced rather than reused. This sheet itself
    ''' stays open behind it.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        End If
        formTracker.frmWorkoutWizard.Show()

    End Sub

    ''' <summary>
    ''' Starting with focus in TextBox1 lets the first digit press land in the set box of line one.
    ''' </summary>
    Private Sub Cable_Adductors_Sheet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        TextBox1.Focus()

    End Sub

    ''' <summary>
    ''' Digit 1 key. The digit is appended to the focused box only. A result above 10000 is replaced
    ''' by the digit alone, so typing always starts a new number once the cap would be passed. For
    ''' example, "9999" becomes "99991", which is greater than 10000, so the box shows "1" and
    ''' textbox1Value or its sibling becomes 1.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

        ' Any digit press cancels a pending second clear press, so clear, digit, clear empties
        ' only the focused box.
        clrcounter = 0

        ' Each of the nine blocks tests its own box. Only the box holding focus changes, and if
        ' none has focus the press does nothing.
        If TextBox1.Focused = True Then

            TextBox1.Text = TextBox1.Text & "1"
            ' The text always ends in a digit here, so the Double conversion cannot meet an empty
            ' string. For example, "1000" plus "1" gives "10001", which exceeds 10000 and becomes
            ' "1".
            If CType(TextBox1.Text, Double) > 10000 Then
                TextBox1.Text = "1"
            End If
            ' The integer copy is refreshed after the cap check, so it always matches what the box
            ' now shows.
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then

            TextBox2.Text = TextBox2.Text & "1"
            If CType(TextBox2.Text, Double) > 10000 Then
                TextBox2.Text = "1"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then

            TextBox3.Text = TextBox3.Text & "1"
            If CType(TextBox3.Text, Double) > 10000 Then
                TextBox3.Text = "1"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then

            TextBox4b.Text = TextBox4b.Text & "1"
            If CType(TextBox4b.Text, Double) > 10000 Then
                TextBox4b.Text = "1"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then

            TextBox5.Text = TextBox5.Text & "1"
            If CType(TextBox5.Text, Double) > 10000 Then
                TextBox5.Text = "1"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then

            TextBox6.Text = TextBox6.Text & "1"
            If CType(TextBox6.Text, Double) > 10000 Then
                TextBox6.Text = "1"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then

            TextBox7b.Text = TextBox7b.Text & "1"
            If CType(TextBox7b.Text, Double) > 10000 Then
                TextBox7b.Text = "1"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then

            TextBox8.Text = TextBox8.Text & "1"
            If CType(TextBox8.Text, Double) > 10000 Then
                TextBox8.Text = "1"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then

            TextBox9.Text = TextBox9.Text & "1"
            If CType(TextBox9.Text, Double) > 10000 Then
                TextBox9.Text = "1"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit 2 key, same pattern as the digit 1 key. For example, "5000" plus "2" gives "50002",
    ''' which is above 10000, so the box restarts at "2". "500" plus "2" gives "5002", which stays.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click

        clrcounter = 0

        If TextBox1.Focused = True Then

            TextBox1.Text = TextBox1.Text & "2"
            ' Only the focused box grows. For example, "2" becomes "22", then "222", then "2222",
            ' then "22222", which exceeds 10000 and resets to "2".
            If CType(TextBox1.Text, Double) > 10000 Then
                TextBox1.Text = "2"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then

            TextBox2.Text = TextBox2.Text & "2"
            If CType(TextBox2.Text, Double) > 10000 Then
                TextBox2.Text = "2"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then

            TextBox3.Text = TextBox3.Text & "2"
            If CType(TextBox3.Text, Double) > 10000 Then
                TextBox3.Text = "2"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then

            TextBox4b.Text = TextBox4b.Text & "2"
            If CType(TextBox4b.Text, Double) > 10000 Then
                TextBox4b.Text = "2"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then

            TextBox5.Text = TextBox5.Text & "2"
            If CType(TextBox5.Text, Double) > 10000 Then
                TextBox5.Text = "2"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then

            TextBox6.Text = TextBox6.Text & "2"
            If CType(TextBox6.Text, Double) > 10000 Then
                TextBox6.Text = "2"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then

            TextBox7b.Text = TextBox7b.Text & "2"
            If CType(TextBox7b.Text, Double) > 10000 Then
                TextBox7b.Text = "2"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then

            TextBox8.Text = TextBox8.Text & "2"
            If CType(TextBox8.Text, Double) > 10000 Then
                TextBox8.Text = "2"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then

            TextBox9.Text = TextBox9.Text & "2"
            If CType(TextBox9.Text, Double) > 10000 Then
                TextBox9.Text = "2"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit 3 key, same pattern. For example, "1234" plus "3" gives "12343", which is above the
    ''' cap, so the box restarts at "3".
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click

        clrcounter = 0

        If TextBox1.Focused = True Then

            TextBox1.Text = TextBox1.Text & "3"
            If CType(TextBox1.Text, Double) > 10000 Then
                TextBox1.Text = "3"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then

            TextBox2.Text = TextBox2.Text & "3"
            If CType(TextBox2.Text, Double) > 10000 Then
                TextBox2.Text = "3"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then

            TextBox3.Text = TextBox3.Text & "3"
            If CType(TextBox3.Text, Double) > 10000 Then
                TextBox3.Text = "3"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then

            TextBox4b.Text = TextBox4b.Text & "3"
            If CType(TextBox4b.Text, Double) > 10000 Then
                TextBox4b.Text = "3"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then

            TextBox5.Text = TextBox5.Text & "3"
            If CType(TextBox5.Text, Double) > 10000 Then
                TextBox5.Text = "3"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then

            TextBox6.Text = TextBox6.Text & "3"
            If CType(TextBox6.Text, Double) > 10000 Then
                TextBox6.Text = "3"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then

            TextBox7b.Text = TextBox7b.Text & "3"
            If CType(TextBox7b.Text, Double) > 10000 Then
                TextBox7b.Text = "3"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then

            TextBox8.Text = TextBox8.Text & "3"
            If CType(TextBox8.Text, Double) > 10000 Then
                TextBox8.Text = "3"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then

            TextBox9.Text = TextBox9.Text & "3"
            If CType(TextBox9.Text, Double) > 10000 Then
                TextBox9.Text = "3"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit 4 key, same pattern. For example, "45" plus "4" gives "454", which is kept, and
    ''' textbox1Value or the matching field becomes 454.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.Click

        clrcounter = 0

        If TextBox1.Focused = True Then

            TextBox1.Text = TextBox1.Text & "4"
            If CType(TextBox1.Text, Double) > 10000 Then
                TextBox1.Text = "4"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then

            TextBox2.Text = TextBox2.Text & "4"
            If CType(TextBox2.Text, Double) > 10000 Then
                TextBox2.Text = "4"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then

            TextBox3.Text = TextBox3.Text & "4"
            If CType(TextBox3.Text, Double) > 10000 Then
                TextBox3.Text = "4"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then

            TextBox4b.Text = TextBox4b.Text & "4"
            If CType(TextBox4b.Text, Double) > 10000 Then
                TextBox4b.Text = "4"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then

            TextBox5.Text = TextBox5.Text & "4"
            If CType(TextBox5.Text, Double) > 10000 Then
                TextBox5.Text = "4"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then

            TextBox6.Text = TextBox6.Text & "4"
            If CType(TextBox6.Text, Double) > 10000 Then
                TextBox6.Text = "4"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then

            TextBox7b.Text = TextBox7b.Text & "4"
            If CType(TextBox7b.Text, Double) > 10000 Then
                TextBox7b.Text = "4"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then

            TextBox8.Text = TextBox8.Text & "4"
            If CType(TextBox8.Text, Double) > 10000 Then
                TextBox8.Text = "4"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then

            TextBox9.Text = TextBox9.Text & "4"
            If CType(TextBox9.Text, Double) > 10000 Then
                TextBox9.Text = "4"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit 5 key, same pattern. For example, "1000" plus "5" gives "10005", which is just over
    ''' the cap, so the box shows "5".
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.Click

        clrcounter = 0

        If TextBox1.Focused = True Then

            TextBox1.Text = TextBox1.Text & "5"
            If CType(TextBox1.Text, Double) > 10000 Then
                TextBox1.Text = "5"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then

            TextBox2.Text = TextBox2.Text & "5"
            If CType(TextBox2.Text, Double) > 10000 Then
                TextBox2.Text = "5"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then

            TextBox3.Text = TextBox3.Text & "5"
            If CType(TextBox3.Text, Double) > 10000 Then
                TextBox3.Text = "5"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then

            TextBox4b.Text = TextBox4b.Text & "5"
            If CType(TextBox4b.Text, Double) > 10000 Then
                TextBox4b.Text = "5"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then

            TextBox5.Text = TextBox5.Text & "5"
            If CType(TextBox5.Text, Double) > 10000 Then
                TextBox5.Text = "5"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then

            TextBox6.Text = TextBox6.Text & "5"
            If CType(TextBox6.Text, Double) > 10000 Then
                TextBox6.Text = "5"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then

            TextBox7b.Text = TextBox7b.Text & "5"
            If CType(TextBox7b.Text, Double) > 10000 Then
                TextBox7b.Text = "5"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then

            TextBox8.Text = TextBox8.Text & "5"
            If CType(TextBox8.Text, Double) > 10000 Then
                TextBox8.Text = "5"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then

            TextBox9.Text = TextBox9.Text & "5"
            If CType(TextBox9.Text, Double) > 10000 Then
                TextBox9.Text = "5"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit 6 key, same pattern. A box that autofill filled is extended, not replaced. For
    ''' example, an autofilled "12" becomes "126".
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.Click

        clrcounter = 0

        If TextBox1.Focused = True Then

            TextBox1.Text = TextBox1.Text & "6"
            If CType(TextBox1.Text, Double) > 10000 Then
                TextBox1.Text = "6"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then

            TextBox2.Text = TextBox2.Text & "6"
            If CType(TextBox2.Text, Double) > 10000 Then
                TextBox2.Text = "6"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then

            TextBox3.Text = TextBox3.Text & "6"
            If CType(TextBox3.Text, Double) > 10000 Then
                TextBox3.Text = "6"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then

            TextBox4b.Text = TextBox4b.Text & "6"
            If CType(TextBox4b.Text, Double) > 10000 Then
                TextBox4b.Text = "6"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then

            TextBox5.Text = TextBox5.Text & "6"
            If CType(TextBox5.Text, Double) > 10000 Then
                TextBox5.Text = "6"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then

            TextBox6.Text = TextBox6.Text & "6"
            If CType(TextBox6.Text, Double) > 10000 Then
                TextBox6.Text = "6"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then

            TextBox7b.Text = TextBox7b.Text & "6"
            If CType(TextBox7b.Text, Double) > 10000 Then
                TextBox7b.Text = "6"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then

            TextBox8.Text = TextBox8.Text & "6"
            If CType(TextBox8.Text, Double) > 10000 Then
                TextBox8.Text = "6"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then

            TextBox9.Text = TextBox9.Text & "6"
            If CType(TextBox9.Text, Double) > 10000 Then
                TextBox9.Text = "6"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit 7 key, same pattern. For example, "999" plus "7" gives "9997", which is kept because
    ''' only values strictly above 10000 reset.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox7.Click

        clrcounter = 0

        If TextBox1.Focused = True Then

            TextBox1.Text = TextBox1.Text & "7"
            If CType(TextBox1.Text, Double) > 10000 Then
                TextBox1.Text = "7"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then

            TextBox2.Text = TextBox2.Text & "7"
            If CType(TextBox2.Text, Double) > 10000 Then
                TextBox2.Text = "7"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then

            TextBox3.Text = TextBox3.Text & "7"
            If CType(TextBox3.Text, Double) > 10000 Then
                TextBox3.Text = "7"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then

            TextBox4b.Text = TextBox4b.Text & "7"
            If CType(TextBox4b.Text, Double) > 10000 Then
                TextBox4b.Text = "7"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then

            TextBox5.Text = TextBox5.Text & "7"
            If CType(TextBox5.Text, Double) > 10000 Then
                TextBox5.Text = "7"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then

            TextBox6.Text = TextBox6.Text & "7"
            If CType(TextBox6.Text, Double) > 10000 Then
                TextBox6.Text = "7"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then

            TextBox7b.Text = TextBox7b.Text & "7"
            If CType(TextBox7b.Text, Double) > 10000 Then
                TextBox7b.Text = "7"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then

            TextBox8.Text = TextBox8.Text & "7"
            If CType(TextBox8.Text, Double) > 10000 Then
                TextBox8.Text = "7"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then

            TextBox9.Text = TextBox9.Text & "7"
            If CType(TextBox9.Text, Double) > 10000 Then
                TextBox9.Text = "7"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit 8 key, same pattern. For example, "2000" plus "8" gives "20008", which resets to "8".
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox8.Click

        clrcounter = 0

        If TextBox1.Focused = True Then

            TextBox1.Text = TextBox1.Text & "8"
            If CType(TextBox1.Text, Double) > 10000 Then
                TextBox1.Text = "8"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then

            TextBox2.Text = TextBox2.Text & "8"
            If CType(TextBox2.Text, Double) > 10000 Then
                TextBox2.Text = "8"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then

            TextBox3.Text = TextBox3.Text & "8"
            If CType(TextBox3.Text, Double) > 10000 Then
                TextBox3.Text = "8"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then

            TextBox4b.Text = TextBox4b.Text & "8"
            If CType(TextBox4b.Text, Double) > 10000 Then
                TextBox4b.Text = "8"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then

            TextBox5.Text = TextBox5.Text & "8"
            If CType(TextBox5.Text, Double) > 10000 Then
                TextBox5.Text = "8"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then

            TextBox6.Text = TextBox6.Text & "8"
            If CType(TextBox6.Text, Double) > 10000 Then
                TextBox6.Text = "8"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then

            TextBox7b.Text = TextBox7b.Text & "8"
            If CType(TextBox7b.Text, Double) > 10000 Then
                TextBox7b.Text = "8"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then

            TextBox8.Text = TextBox8.Text & "8"
            If CType(TextBox8.Text, Double) > 10000 Then
                TextBox8.Text = "8"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then

            TextBox9.Text = TextBox9.Text & "8"
            If CType(TextBox9.Text, Double) > 10000 Then
                TextBox9.Text = "8"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit 9 key, same pattern. For example, "99" plus "9" gives "999", which is kept, and a
    ''' fourth and fifth 9 give "99999", which resets to "9".
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0

        If TextBox1.Focused = True Then

            TextBox1.Text = TextBox1.Text & "9"
            If CType(TextBox1.Text, Double) > 10000 Then
                TextBox1.Text = "9"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then

            TextBox2.Text = TextBox2.Text & "9"
            If CType(TextBox2.Text, Double) > 10000 Then
                TextBox2.Text = "9"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then

            TextBox3.Text = TextBox3.Text & "9"
            If CType(TextBox3.Text, Double) > 10000 Then
                TextBox3.Text = "9"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then

            TextBox4b.Text = TextBox4b.Text & "9"
            If CType(TextBox4b.Text, Double) > 10000 Then
                TextBox4b.Text = "9"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then

            TextBox5.Text = TextBox5.Text & "9"
            If CType(TextBox5.Text, Double) > 10000 Then
                TextBox5.Text = "9"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then

            TextBox6.Text = TextBox6.Text & "9"
            If CType(TextBox6.Text, Double) > 10000 Then
                TextBox6.Text = "9"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then

            TextBox7b.Text = TextBox7b.Text & "9"
            If CType(TextBox7b.Text, Double) > 10000 Then
                TextBox7b.Text = "9"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then

            TextBox8.Text = TextBox8.Text & "9"
            If CType(TextBox8.Text, Double) > 10000 Then
                TextBox8.Text = "9"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then

            TextBox9.Text = TextBox9.Text & "9"
            If CType(TextBox9.Text, Double) > 10000 Then
                TextBox9.Text = "9"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Zero key, same pattern. Leading zeros stay in the text. For example, an empty box becomes
    ''' "0" and then "00", while the integer copy is 0. "1000" plus "0" gives exactly 10000 and is
    ''' kept, but a further "0" gives "100000", which resets the box to "0".
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox10.Click

        clrcounter = 0

        If TextBox1.Focused = True Then

            TextBox1.Text = TextBox1.Text & "0"
            If CType(TextBox1.Text, Double) > 10000 Then
                TextBox1.Text = "0"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then

            TextBox2.Text = TextBox2.Text & "0"
            If CType(TextBox2.Text, Double) > 10000 Then
                TextBox2.Text = "0"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then

            TextBox3.Text = TextBox3.Text & "0"
            If CType(TextBox3.Text, Double) > 10000 Then
                TextBox3.Text = "0"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then

            TextBox4b.Text = TextBox4b.Text & "0"
            If CType(TextBox4b.Text, Double) > 10000 Then
                TextBox4b.Text = "0"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then

            TextBox5.Text = TextBox5.Text & "0"
            If CType(TextBox5.Text, Double) > 10000 Then
                TextBox5.Text = "0"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then

            TextBox6.Text = TextBox6.Text & "0"
            If CType(TextBox6.Text, Double) > 10000 Then
                TextBox6.Text = "0"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then

            TextBox7b.Text = TextBox7b.Text & "0"
            If CType(TextBox7b.Text, Double) > 10000 Then
                TextBox7b.Text = "0"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then

            TextBox8.Text = TextBox8.Text & "0"
            If CType(TextBox8.Text, Double) > 10000 Then
                TextBox8.Text = "0"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then

            TextBox9.Text = TextBox9.Text & "0"
            If CType(TextBox9.Text, Double) > 10000 Then
                TextBox9.Text = "0"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Clear key, which works in two steps. The first press empties only the focused box and arms
    ''' clrcounter. A second press with no digit or focus change in between empties all nine boxes.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox12.Click

        ' The full clear runs first, so it acts on the state left by the previous press, before
        ' this press arms the counter again.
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
            ' Moving focus to TextBox1 starts the next entry in the first box. If TextBox1 takes
            ' focus here, the single-box block below then runs for it as well and leaves
            ' clrcounter at 1.
            TextBox1.Focus()
        End If

        ' Single-box clear. The focused box and its integer copy are emptied, and the counter is
        ' armed for a possible second press.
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
    ''' Entering any box cancels a pending second clear press. A full clear therefore needs two
    ''' presses while focus stays in one box.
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

    Private Sub TextBox9_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox9.GotFocus
        clrcounter = 0
    End Sub

    ''' <summary>
    ''' Next-field key. Focus moves in the cycle TextBox1, TextBox2, TextBox3, TextBox4b, TextBox5,
    ''' TextBox6, TextBox7b, TextBox8, TextBox9 and then back to TextBox1.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' Local flag that limits each press to a single move.
        Dim testcounter As Integer = 0
        ' Without testcounter, moving focus to TextBox2 would make the next test true, and focus
        ' would cascade through every box within one press.
        If TextBox1.Focused = True And testcounter = 0 Then
            TextBox2.Focus()
            testcounter = 1
        End If
        If TextBox2.Focused = True And testcounter = 0 Then
            TextBox3.Focus()
            testcounter = 1
        End If
        If TextBox3.Focused = True And testcounter = 0 Then
            TextBox4b.Focus()
            testcounter = 1
        End If
        If TextBox4b.Focused = True And testcounter = 0 Then
            TextBox5.Focus()
            testcounter = 1
        End If
        If TextBox5.Focused = True And testcounter = 0 Then
            TextBox6.Focus()
            testcounter = 1
        End If
        If TextBox6.Focused = True And testcounter = 0 Then
            TextBox7b.Focus()
            testcounter = 1
        End If
        If TextBox7b.Focused = True And testcounter = 0 Then
            TextBox8.Focus()
            testcounter = 1
        End If
        If TextBox8.Focused = True And testcounter = 0 Then
            TextBox9.Focus()
            testcounter = 1
        End If
        ' The last box wraps round to the first, so the cycle has no end.
        If TextBox9.Focused = True And testcounter = 0 Then
            TextBox1.Focus()
            testcounter = 1
        End If
    End Sub

    ''' <summary>
    ''' Save key. It writes the three lines as three rows, then asks whether more sets follow.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox13.Click

        ' The guard stays closed for the whole save, including the question box. It is reopened on
        ' failure and after the answer is handled.
        If savecounter = 0 Then
            savecounter = 1
            ' An empty box is stored as 0 through an implicit conversion to the text "0", so the
            ' CInt calls below always receive digits. A line left blank is therefore saved as a
            ' row with 0 for set, weight and reps.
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
            ' The integer copies are rebuilt from the text here. This matters because autofill
            ' changes only the text.
            textbox1Value = CInt(TextBox1.Text)
            textbox2Value = CInt(TextBox2.Text)
            textbox3Value = CInt(TextBox3.Text)
            textbox4bValue = CInt(TextBox4b.Text)
            textbox5Value = CInt(TextBox5.Text)
            textbox6Value = CInt(TextBox6.Text)
            textbox7bValue = CInt(TextBox7b.Text)
            textbox8Value = CInt(TextBox8.Text)
            textbox9Value = CInt(TextBox9.Text)

            ' Box-to-line mapping used by the inserts. Each box triple becomes one row.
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

            ' Date.Today has no time part, so every save made on one day stores the same date
            ' value. autofill's ORDER BY therefore tells them apart by exercise_id.
            workout_date = Date.Today
            ' Every row is stored under this fixed user name.
            user_name = "xxx"
            ' The exercise text must match the value that autofill filters on, or filling would
            ' find no rows.
            thisexercise = "Cable Adductors"
            ' Declared outside Try so the Finally block can reach it.
            Dim myConnection As SqlCeConnection = Nothing
            Try
                ' The connection string names a database file. The connection is opened once,
                ' later, and shared by all three inserts.
                myConnection = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
                Dim insertCommand1 As SqlCeCommand = myConnection.CreateCommand()
                Dim cmdtext1 As String
                ' The ? placeholders are positional. The parameters must be added in the same
                ' order as the column list, and their names serve only for the lookups by name
                ' below.
                cmdtext1 = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"

                insertCommand1.CommandText = cmdtext1
                ' The lengths 30 and 35 set the size of the fixed-length character parameters for
                ' user name and exercise.
                insertCommand1.Parameters.Add(New  _
                    SqlCeParameter("user_name", SqlDbType.NChar, 30))
                insertCommand1.Parameters.Add(New  _
                    SqlCeParameter("date", SqlDbType.DateTime))
                insertCommand1.Parameters.Add(New  _
                    SqlCeParameter("exercise", SqlDbType.NChar, 35))
                insertCommand1.Parameters.Add(New  _
                    SqlCeParameter("set_number", SqlDbType.Int))
                insertCommand1.Parameters.Add(New  _
                 SqlCeParameter("weight", SqlDbType.Int))
                insertCommand1.Parameters.Add(New  _
                     SqlCeParameter("reps", SqlDbType.Int))

                ' Values are set by parameter name after all six parameters exist.
                insertCommand1.Parameters("user_name").Value = user_name
                insertCommand1.Parameters("date").Value = workout_date
                insertCommand1.Parameters("exercise").Value = thisexercise
                insertCommand1.Parameters("set_number").Value = exSet1
                insertCommand1.Parameters("weight").Value = exWeight1
                insertCommand1.Parameters("reps").Value = exReps1

                ' Open is inside Try, so a failure to open is reported by the same catch as a
                ' failed insert.
                myConnection.Open()

                ' Inserts line one. The next two inserts follow on the same open connection.
                insertCommand1.ExecuteNonQuery()

                ' Same statement and parameter layout as the first insert, filled with line two.
                Dim insertCommand2 As SqlCeCommand = myConnection.CreateCommand()
                Dim cmdtext2 As String
                cmdtext2 = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"

                insertCommand2.CommandText = cmdtext2
                insertCommand2.Parameters.Add(New  _
                    SqlCeParameter("user_name", SqlDbType.NChar, 30))
                insertCommand2.Parameters.Add(New  _
                    SqlCeParameter("date", SqlDbType.DateTime))
                insertCommand2.Parameters.Add(New  _
                    SqlCeParameter("exercise", SqlDbType.NChar, 35))
                insertCommand2.Parameters.Add(New  _
                    SqlCeParameter("set_number", SqlDbType.Int))
                insertCommand2.Parameters.Add(New  _
                 SqlCeParameter("weight", SqlDbType.Int))
                insertCommand2.Parameters.Add(New  _
                     SqlCeParameter("reps", SqlDbType.Int))

                insertCommand2.Parameters("user_name").Value = user_name
                insertCommand2.Parameters("date").Value = workout_date
                insertCommand2.Parameters("exercise").Value = thisexercise
                insertCommand2.Parameters("set_number").Value = exSet2
                insertCommand2.Parameters("weight").Value = exWeight2
                insertCommand2.Parameters("reps").Value = exReps2

                ' Inserts line two.
                insertCommand2.ExecuteNonQuery()

                ' Same statement and parameter layout again, for line three.
                Dim insertCommand3 As SqlCeCommand = myConnection.CreateCommand()
                Dim cmdtext3 As String
                cmdtext3 = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"

                insertCommand3.CommandText = cmdtext3
                insertCommand3.Parameters.Add(New  _
                    SqlCeParameter("user_name", SqlDbType.NChar, 30))
                insertCommand3.Parameters.Add(New  _
                    SqlCeParameter("date", SqlDbType.DateTime))
                insertCommand3.Parameters.Add(New  _
                    SqlCeParameter("exercise", SqlDbType.NChar, 35))
                insertCommand3.Parameters.Add(New  _
                    SqlCeParameter("set_number", SqlDbType.Int))
                insertCommand3.Parameters.Add(New  _
                 SqlCeParameter("weight", SqlDbType.Int))
                insertCommand3.Parameters.Add(New  _
                     SqlCeParameter("reps", SqlDbType.Int))

                insertCommand3.Parameters("user_name").Value = user_name
                insertCommand3.Parameters("date").Value = workout_date
                insertCommand3.Parameters("exercise").Value = thisexercise
                insertCommand3.Parameters("set_number").Value = exSet3
                insertCommand3.Parameters("weight").Value = exWeight3
                insertCommand3.Parameters("reps").Value = exReps3

                ' Inserts line three. The three inserts run in sequence with no transaction, so
                ' rows written before a failing insert stay in the table.
                insertCommand3.ExecuteNonQuery()

            Catch caught As _
                    SqlCeException
                ' A failure shows the database message, reopens the save guard so the user can try
                ' again, and leaves without asking about more sets. The Finally block still runs
                ' before Exit Sub returns.
                MsgBox("Your " & CStr(thisexercise) & " sets could not be saved. " & caught.Message, , "Workout Wizard")
                savecounter = 0
                Exit Sub
            Finally
                ' The connection is closed only when it reached the Open state, which covers a
                ' failure inside Open itself.
                If myConnection.State = ConnectionState.Open Then
                    myConnection.Close()
                End If
            End Try

            ' Declared without a type, so both are Object.
            Dim msg, title    ' Declare variables.        
            Dim response As Microsoft.VisualBasic.MsgBoxResult

            ' Set prompt.
            msg = "Your " & CStr(thisexercise) & " sets have been saved. Will you be adding more sets for this exercise?"

            ' Set title.
            title = "Workout Wizard"

            ' Display message.
            response = MsgBox(msg, MsgBoxStyle.YesNo, title)

            ' Yes resets the boxes, their copies and the check box, then returns focus to the
            ' first box for another round of three lines.
            If response = MsgBoxResult.Yes Then    ' User chose Yes.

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
                ' Unchecking raises CheckStateChanged only if the box was checked. With
                ' checkboxcounter at 1 that handler empties the boxes again and sets the counter
                ' back to 0, keeping the parity in step.
                CheckBox1.CheckState = CheckState.Unchecked

                TextBox1.Focus()

            End If

            ' No gives the same reset and then hides the form.
            If response = MsgBoxResult.No Then     ' User chose No.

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

                ' Hide keeps the instance and its fields, so showing the form again returns to an
                ' empty sheet.
                Hide()

            End If

            ' The guard is reopened after either answer, so a later save on the shown form works.
            savecounter = 0


        End If


    End Sub

    ''' <summary>
    ''' The check box toggles between filling and emptying. checkboxcounter decides which, not the
    ''' CheckState the box now has.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged

        ' First change fills the boxes and sets the counter to 1.
        If checkboxcounter = 0 Then
            Call autofill()
            checkboxcounter += 1
        Else
            ' Second change empties every box and integer copy, returns focus to TextBox1 and sets
            ' the counter back to 0.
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
    ''' Fills the nine boxes from the newest saved rows for this exercise. Fields that no row fills
    ''' stay at 0 and are shown as empty boxes. It changes box text and the SET, WEIGHT and REPS
    ''' fields only, not the textbox integer copies.
    ''' </summary>
    Sub autofill()
        ' Counts rows read, starting at 1. After the loop it equals one more than the number of
        ' rows processed.
        Dim setnumber As Integer = 1
        Dim date_select, table_select As String

        thisexercise = "Cable Adductors"
        ' Reset first, so a date with fewer than three rows leaves the missing lines at 0 and then
        ' shows them empty.
        SET1 = 0
        WEIGHT1 = 0
        REPS1 = 0
        SET2 = 0
        WEIGHT2 = 0
        REPS2 = 0
        SET3 = 0
        WEIGHT3 = 0
        REPS3 = 0

        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""
        ' Opened outside any Try, so a database error here is not caught by this method.
        Dim conn2 As New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        conn2.Open()

        ' Rows come newest date first, then newest row first within a date. Only the first
        ' three rows of the newest date are used: the last save, its third line first. The 0/0/0
        ' rows saved for empty sets are read too.
        table_select = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        ' The WHERE clause is assembled in two pieces. The only filter is the exercise, bound
        ' through a positional parameter.
        date_select = "(exercise = ?"

        ' Rows of the newest date come first, and exercise_id orders rows that share a date.
        date_select &= ")  ORDER BY date DESC,exercise_id DESC"

        Dim myCommand As New  _
             SqlCeCommand((table_select & date_select), conn2)
        myCommand.Parameters.Add(New  _
            SqlCeParameter("exercise", SqlDbType.NChar, 35))
        ' Uses the same fixed-length character parameter as the inserts, so it matches the stored
        ' exercise text.
        myCommand.Parameters("exercise").Value = thisexercise

        Dim myReader As SqlCeDataReader = myCommand.ExecuteReader()
        ' Rows are read, but only the first three are copied; later rows of the newest date pass
        ' without effect, and a row of an older date ends the loop.
        Dim lastDate As Date
        While myReader.Read()
            ' From the second row on, a date different from the first row's date stops reading.
            ' For example, if the newest date has two rows, the third row read is older and ends
            ' the loop, and line one stays empty.
            If setnumber > 1 AndAlso CDate(myReader("date")) <> lastDate Then Exit While
            ' The mapping is reversed. The third row read goes to line one, the second to line two
            ' and the first to line three. With the last save inserted as lines one, two, three,
            ' the boxes show it in the order it was saved.
            If setnumber = 3 Then
                SET1 = CInt(myReader("set_number"))
                WEIGHT1 = CInt(myReader("weight"))
                REPS1 = CInt(myReader("reps"))
            ElseIf setnumber = 2 Then
                SET2 = CInt(myReader("set_number"))
                WEIGHT2 = CInt(myReader("weight"))
                REPS2 = CInt(myReader("reps"))
            ElseIf setnumber = 1 Then
                ' The first row's date becomes the date that later rows must match.
                lastDate = CDate(myReader("date"))
                SET3 = CInt(myReader("set_number"))
                WEIGHT3 = CInt(myReader("weight"))
                REPS3 = CInt(myReader("reps"))
            End If

            ' Incremented for every row read, including rows past the third that change nothing.
            setnumber = setnumber + 1
        End While

        ' Reader and connection are closed before the boxes are filled, so the display steps below
        ' do not use the database.
        myReader.Close()
        conn2.Close()
        ' The message shows only when no row was read.
        If setnumber = 1 Then
            MsgBox("Sorry, There are no entries to display for this exercise.", , "Workout Wizard")
        End If

        ' Zero is shown as an empty box. For example, SET1 = 0 gives "0", which equals 0, so
        ' TextBox1 becomes "". A real saved value of 0 looks the same as a missing row.
        TextBox1.Text = CStr(SET1)
        If CType(TextBox1.Text, Double) = 0 Then
            TextBox1.Text = ""
        End If
        TextBox2.Text = CStr(WEIGHT1)
        If CType(TextBox2.Text, Double) = 0 Then
            TextBox2.Text = ""
        End If
        TextBox3.Text = CStr(REPS1)
        If CType(TextBox3.Text, Double) = 0 Then
            TextBox3.Text = ""
        End If
        ' Line two follows the same zero-to-empty rule, filled from the second row read.
        TextBox4b.Text = CStr(SET2)
        If CType(TextBox4b.Text, Double) = 0 Then
            TextBox4b.Text = ""
        End If
        TextBox5.Text = CStr(WEIGHT2)
        If CType(TextBox5.Text, Double) = 0 Then
            TextBox5.Text = ""
        End If
        TextBox6.Text = CStr(REPS2)
        If CType(TextBox6.Text, Double) = 0 Then
            TextBox6.Text = ""
        End If
        ' Line three comes from the first row read, which is the newest row of the newest date.
        TextBox7b.Text = CStr(SET3)
        If CType(TextBox7b.Text, Double) = 0 Then
            TextBox7b.Text = ""
        End If
        TextBox8.Text = CStr(WEIGHT3)
        If CType(TextBox8.Text, Double) = 0 Then
            TextBox8.Text = ""
        End If
        TextBox9.Text = CStr(REPS3)
        If CType(TextBox9.Text, Double) = 0 Then
            TextBox9.Text = ""
        End If

    End Sub

End Class
