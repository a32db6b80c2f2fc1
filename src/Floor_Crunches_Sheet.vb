Imports System.Data.SqlServerCe


''' <summary>
''' Entry sheet for one exercise. Nine boxes form three set lines of set number, weight and reps
''' (TextBox1 to 3, 4b to 6, 7b to 9). Picture boxes act as keys: 1 to 9 are digits, 10 is zero, 11
''' is enter, 12 is clear and 13 is save.
''' </summary>
Public Class Floor_Crunches_Sheet

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Integer copies of the nine boxes, set by the digit keys and by save, and reset to 0 whenever
    ''' a box is cleared.
    ''' </summary>
    Dim textbox1Value, textbox2Value, textbox3Value, textbox4bValue, textbox5Value, textbox6Value, textbox7bValue, textbox8Value, textbox9Value As Integer
    ''' <summary>
    ''' 1 after a clear press, until the next digit press or until a box gains focus.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' 1 while a save is running, 0 otherwise.
    ''' </summary>
    Dim savecounter As Integer = 0
    Dim user_name As String
    Dim workout_date As DateTime
    Dim thisexercise As String
    ''' <summary>
    ''' Values written by save, one set number, weight and reps per set line.
    ''' </summary>
    Dim exSet1, exWeight1, exReps1 As Integer
    Dim exSet2, exWeight2, exReps2 As Integer
    Dim exSet3, exWeight3, exReps3 As Integer
    ''' <summary>
    ''' 0 when the next check box change recalls, 1 when it clears.
    ''' </summary>
    Dim checkboxcounter As Integer = 0
    ''' <summary>
    ''' Filled by autofill. They live at class level, so they keep their values from one call to the
    ''' next.
    ''' </summary>
    Dim SET1, WEIGHT1, REPS1 As Integer
    Dim SET2, WEIGHT2, REPS2 As Integer
    Dim SET3, WEIGHT3, REPS3 As Integer

    Shared Sub Main()
        Application.Run(New Floor_Crunches_Sheet())
    End Sub

    ''' <summary>
    ''' Home. Any existing instance is closed and replaced, so frmWorkoutWizard holds only the one
    ''' just shown.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If frmWorkoutWizard Is Nothing Then
            frmWorkoutWizard = New WorkoutWizard
            frmWorkoutWizard.Show()
        Else
            frmWorkoutWizard.Close()
            frmWorkoutWizard = New WorkoutWizard
            frmWorkoutWizard.Show()
        End If
    End Sub

    ''' <summary>
    ''' Gives the digit keys a target from the start, since they write only to a focused box.
    ''' </summary>
    Private Sub Floor_Crunches_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Set Textbox STF
        TextBox1.Focus()
    End Sub


#Region "Keypad Subroutines"

    ''' <summary>
    ''' Digit key 1. Each digit key appends its digit to the focused box and resets clrcounter, so a
    ''' clear press after a digit clears only one box.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        clrcounter = 0                                  ' Allow Keypad to function with multiple textboxes
        ' A PictureBox does not take focus when tapped, so the box the user was in is still
        ' Focused here. Only one box can hold focus, so at most one of the nine blocks below runs.
        If TextBox1.Focused Then                        ' Check for current Textbox
            TextBox1.Text &= "1"                        ' Append the number
            ' The text is compared as a number here. Once a new digit would push the value past
            ' 10000, the box restarts at the pressed digit. For example, "1000" plus "1" gives
            ' "10001", which is over the limit, so the box becomes "1". "10000" itself is kept, so
            ' keypad entry holds every box between 0 and 10000.
            If TextBox1.Text > 10000 Then               ' Test textbox value
                TextBox1.Text = "1"
            End If
            ' The Integer field is updated here only on the keypad path.
            textbox1Value = TextBox1.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox2.Focused Then
            TextBox2.Text &= "1"                        ' Append the number
            If TextBox2.Text > 10000 Then               ' Test textbox value
                TextBox2.Text = "1"
            End If
            textbox2Value = TextBox2.Text               ' Set relative textbox1Value to textbox1text
        End If

        If TextBox3.Focused Then
            TextBox3.Text &= "1"                        ' Append the number
            If TextBox3.Text > 10000 Then               ' Test textbox value
                TextBox3.Text = "1"
            End If
            textbox3Value = TextBox3.Text               ' Set relative textbox1Value to textbox1text
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text &= "1"                        ' Append the number
            If TextBox4b.Text > 10000 Then               ' Test textbox value
                TextBox4b.Text = "1"
            End If
            textbox4bValue = TextBox4b.Text              ' Set relative textbox1Value to textbox1text
        End If

        If TextBox5.Focused Then
            TextBox5.Text &= "1"                        ' Append the number
            If TextBox5.Text > 10000 Then               ' Test textbox value
                TextBox5.Text = "1"
            End If
            textbox5Value = TextBox5.Text               ' Set relative textbox1Value to textbox1text
        End If

        If TextBox6.Focused Then
            TextBox6.Text &= "1"                        ' Append the number
            If TextBox6.Text > 10000 Then               ' Test textbox value
                TextBox6.Text = "1"
            End If
            textbox6Value = TextBox6.Text               ' Set relative textbox1Value to textbox1text
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text &= "1"                        ' Append the number
            If TextBox7b.Text > 10000 Then               ' Test textbox value
                TextBox7b.Text = "1"
            End If
            textbox7bValue = TextBox7b.Text              ' Set relative textbox1Value to textbox1text
        End If

        If TextBox8.Focused Then
            TextBox8.Text &= "1"                        ' Append the number
            If TextBox8.Text > 10000 Then               ' Test textbox value
                TextBox8.Text = "1"
            End If
            textbox8Value = TextBox8.Text               ' Set relative textbox1Value to textbox1text
        End If

        If TextBox9.Focused Then
            TextBox9.Text &= "1"                        ' Append the number
            If TextBox9.Text > 10000 Then               ' Test textbox value
                TextBox9.Text = "1"
            End If
            textbox9Value = TextBox9.Text               ' Set relative textbox1Value to textbox1text
        End If
    End Sub

    ''' <summary>
    ''' Digit key 2; same steps as key 1: append, restart at the digit past 10000, copy to the
    ''' Integer field.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text &= "2"                        ' Append the number
            If TextBox1.Text > 10000 Then               ' Test textbox value
                TextBox1.Text = "2"
            End If
            textbox1Value = TextBox1.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox2.Focused Then
            TextBox2.Text &= "2"                        ' Append the number
            If TextBox2.Text > 10000 Then               ' Test textbox value
                TextBox2.Text = "2"
            End If
            textbox2Value = TextBox2.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox3.Focused Then
            TextBox3.Text &= "2"                        ' Append the number
            If TextBox3.Text > 10000 Then               ' Test textbox value
                TextBox3.Text = "2"
            End If
            textbox3Value = TextBox3.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text &= "2"                        ' Append the number
            If TextBox4b.Text > 10000 Then               ' Test textbox value
                TextBox4b.Text = "2"
            End If
            textbox4bValue = TextBox4b.Text              ' Set relative textbox1Value to textbox1text
        End If
        If TextBox5.Focused Then
            TextBox5.Text &= "2"                        ' Append the number
            If TextBox5.Text > 10000 Then               ' Test textbox value
                TextBox5.Text = "2"
            End If
            textbox5Value = TextBox5.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox6.Focused Then
            TextBox6.Text &= "2"                        ' Append the number
            If TextBox6.Text > 10000 Then               ' Test textbox value
                TextBox6.Text = "2"
            End If
            textbox6Value = TextBox6.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text &= "2"                        ' Append the number
            If TextBox7b.Text > 10000 Then               ' Test textbox value
                TextBox7b.Text = "2"
            End If
            textbox7bValue = TextBox7b.Text              ' Set relative textbox1Value to textbox1text
        End If
        If TextBox8.Focused Then
            TextBox8.Text &= "2"                        ' Append the number
            If TextBox8.Text > 10000 Then               ' Test textbox value
                TextBox8.Text = "2"
            End If
            textbox8Value = TextBox8.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox9.Focused Then
            TextBox9.Text &= "2"                        ' Append the number
            If TextBox9.Text > 10000 Then               ' Test textbox value
                TextBox9.Text = "2"
            End If
            textbox9Value = TextBox9.Text               ' Set relative textbox1Value to textbox1text
        End If
    End Sub

    ''' <summary>
    ''' Digit key 3; same steps as key 1.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text &= "3"                        ' Append the number
            If TextBox1.Text > 10000 Then               ' Test textbox value
                TextBox1.Text = "3"
            End If
            textbox1Value = TextBox1.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox2.Focused Then
            TextBox2.Text &= "3"                        ' Append the number
            If TextBox2.Text > 10000 Then               ' Test textbox value
                TextBox2.Text = "3"
            End If
            textbox2Value = TextBox2.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox3.Focused Then
            TextBox3.Text &= "3"                        ' Append the number
            If TextBox3.Text > 10000 Then               ' Test textbox value
                TextBox3.Text = "3"
            End If
            textbox3Value = TextBox3.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text &= "3"                        ' Append the number
            If TextBox4b.Text > 10000 Then               ' Test textbox value
                TextBox4b.Text = "3"
            End If
            textbox4bValue = TextBox4b.Text              ' Set relative textbox1Value to textbox1text
        End If
        If TextBox5.Focused Then
            TextBox5.Text &= "3"                        ' Append the number
            If TextBox5.Text > 10000 Then               ' Test textbox value
                TextBox5.Text = "3"
            End If
            textbox5Value = TextBox5.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox6.Focused Then
            TextBox6.Text &= "3"                        ' Append the number
            If TextBox6.Text > 10000 Then               ' Test textbox value
                TextBox6.Text = "3"
            End If
            textbox6Value = TextBox6.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text &= "3"                        ' Append the number
            If TextBox7b.Text > 10000 Then               ' Test textbox value
                TextBox7b.Text = "3"
            End If
            textbox7bValue = TextBox7b.Text              ' Set relative textbox1Value to textbox1text
        End If
        If TextBox8.Focused Then
            TextBox8.Text &= "3"                        ' Append the number
            If TextBox8.Text > 10000 Then               ' Test textbox value
                TextBox8.Text = "3"
            End If
            textbox8Value = TextBox8.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox9.Focused Then
            TextBox9.Text &= "3"                        ' Append the number
            If TextBox9.Text > 10000 Then               ' Test textbox value
                TextBox9.Text = "3"
            End If
            textbox9Value = TextBox9.Text               ' Set relative textbox1Value to textbox1text
        End If

    End Sub

    ''' <summary>
    ''' Digit key 4; same steps as key 1.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text &= "4"                        ' Append the number
            If TextBox1.Text > 10000 Then               ' Test textbox value
                TextBox1.Text = "4"
            End If
            textbox1Value = TextBox1.Text               ' Set relative textbox1Value to textbox1text
        End If

        If TextBox2.Focused Then
            TextBox2.Text &= "4"                        ' Append the number
            If TextBox2.Text > 10000 Then               ' Test textbox value
                TextBox2.Text = "4"
            End If
            textbox2Value = TextBox2.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox3.Focused Then
            TextBox3.Text &= "4"                        ' Append the number
            If TextBox3.Text > 10000 Then               ' Test textbox value
                TextBox3.Text = "4"
            End If
            textbox3Value = TextBox3.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text &= "4"                        ' Append the number
            If TextBox4b.Text > 10000 Then               ' Test textbox value
                TextBox4b.Text = "4"
            End If
            textbox4bValue = TextBox4b.Text              ' Set relative textbox1Value to textbox1text
        End If
        If TextBox5.Focused Then
            TextBox5.Text &= "4"                        ' Append the number
            If TextBox5.Text > 10000 Then               ' Test textbox value
                TextBox5.Text = "4"
            End If
            textbox5Value = TextBox5.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox6.Focused Then
            TextBox6.Text &= "4"                        ' Append the number
            If TextBox6.Text > 10000 Then               ' Test textbox value
                TextBox6.Text = "4"
            End If
            textbox6Value = TextBox6.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text &= "4"                        ' Append the number
            If TextBox7b.Text > 10000 Then               ' Test textbox value
                TextBox7b.Text = "4"
            End If
            textbox7bValue = TextBox7b.Text              ' Set relative textbox1Value to textbox1text
        End If
        If TextBox8.Focused Then
            TextBox8.Text &= "4"                        ' Append the number
            If TextBox8.Text > 10000 Then               ' Test textbox value
                TextBox8.Text = "4"
            End If
            textbox8Value = TextBox8.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox9.Focused Then
            TextBox9.Text &= "4"                        ' Append the number
            If TextBox9.Text > 10000 Then               ' Test textbox value
                TextBox9.Text = "4"
            End If
            textbox9Value = TextBox9.Text               ' Set relative textbox1Value to textbox1text
        End If
    End Sub

    ''' <summary>
    ''' Digit key 5; same steps as key 1.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text &= "5"                        ' Append the number
            If TextBox1.Text > 10000 Then               ' Test textbox value
                TextBox1.Text = "5"
            End If
            textbox1Value = TextBox1.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox2.Focused Then
            TextBox2.Text &= "5"                        ' Append the number
            If TextBox2.Text > 10000 Then               ' Test textbox value
                TextBox2.Text = "5"
            End If
            textbox2Value = TextBox2.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox3.Focused Then
            TextBox3.Text &= "5"                        ' Append the number
            If TextBox3.Text > 10000 Then               ' Test textbox value
                TextBox3.Text = "5"
            End If
            textbox3Value = TextBox3.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text &= "5"                        ' Append the number
            If TextBox4b.Text > 10000 Then               ' Test textbox value
                TextBox4b.Text = "5"
            End If
            textbox4bValue = TextBox4b.Text              ' Set relative textbox1Value to textbox1text
        End If
        If TextBox5.Focused Then
            TextBox5.Text &= "5"                        ' Append the number
            If TextBox5.Text > 10000 Then               ' Test textbox value
                TextBox5.Text = "5"
            End If
            textbox5Value = TextBox5.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox6.Focused Then
            TextBox6.Text &= "5"                        ' Append the number
            If TextBox6.Text > 10000 Then               ' Test textbox value
                TextBox6.Text = "5"
            End If
            textbox6Value = TextBox6.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text &= "5"                        ' Append the number
            If TextBox7b.Text > 10000 Then               ' Test textbox value
                TextBox7b.Text = "5"
            End If
            textbox7bValue = TextBox7b.Text              ' Set relative textbox1Value to textbox1text
        End If
        If TextBox8.Focused Then
            TextBox8.Text &= "5"                        ' Append the number
            If TextBox8.Text > 10000 Then               ' Test textbox value
                TextBox8.Text = "5"
            End If
            textbox8Value = TextBox8.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox9.Focused Then
            TextBox9.Text &= "5"                        ' Append the number
            If TextBox9.Text > 10000 Then               ' Test textbox value
                TextBox9.Text = "5"
            End If
            textbox9Value = TextBox9.Text               ' Set relative textbox1Value to textbox1text
        End If
    End Sub

    ''' <summary>
    ''' Digit key 6; same steps as key 1.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text &= "6"                        ' Append the number
            If TextBox1.Text > 10000 Then               ' Test textbox value
                TextBox1.Text = "6"
            End If
            textbox1Value = TextBox1.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox2.Focused Then
            TextBox2.Text &= "6"                        ' Append the number
            If TextBox2.Text > 10000 Then               ' Test textbox value
                TextBox2.Text = "6"
            End If
            textbox2Value = TextBox2.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox3.Focused Then
            TextBox3.Text &= "6"                        ' Append the number
            If TextBox3.Text > 10000 Then               ' Test textbox value
                TextBox3.Text = "6"
            End If
            textbox3Value = TextBox3.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text &= "6"                        ' Append the number
            If TextBox4b.Text > 10000 Then               ' Test textbox value
                TextBox4b.Text = "6"
            End If
            textbox4bValue = TextBox4b.Text              ' Set relative textbox1Value to textbox1text
        End If
        If TextBox5.Focused Then
            TextBox5.Text &= "6"                        ' Append the number
            If TextBox5.Text > 10000 Then               ' Test textbox value
                TextBox5.Text = "6"
            End If
            textbox5Value = TextBox5.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox6.Focused Then
            TextBox6.Text &= "6"                        ' Append the number
            If TextBox6.Text > 10000 Then               ' Test textbox value
                TextBox6.Text = "6"
            End If
            textbox6Value = TextBox6.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text &= "6"                        ' Append the number
            If TextBox7b.Text > 10000 Then               ' Test textbox value
                TextBox7b.Text = "6"
            End If
            textbox7bValue = TextBox7b.Text              ' Set relative textbox1Value to textbox1text
        End If
        If TextBox8.Focused Then
            TextBox8.Text &= "6"                        ' Append the number
            If TextBox8.Text > 10000 Then               ' Test textbox value
                TextBox8.Text = "6"
            End If
            textbox8Value = TextBox8.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox9.Focused Then
            TextBox9.Text &= "6"                        ' Append the number
            If TextBox9.Text > 10000 Then               ' Test textbox value
                TextBox9.Text = "6"
            End If
            textbox9Value = TextBox9.Text               ' Set relative textbox1Value to textbox1text
        End If
    End Sub

    ''' <summary>
    ''' Digit key 7; same steps as key 1.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text &= "7"                        ' Append the number
            If TextBox1.Text > 10000 Then               ' Test textbox value
                TextBox1.Text = "7"
            End If
            textbox1Value = TextBox1.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox2.Focused Then
            TextBox2.Text &= "7"                        ' Append the number
            If TextBox2.Text > 10000 Then               ' Test textbox value
                TextBox2.Text = "7"
            End If
            textbox2Value = TextBox2.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox3.Focused Then
            TextBox3.Text &= "7"                        ' Append the number
            If TextBox3.Text > 10000 Then               ' Test textbox value
                TextBox3.Text = "7"
            End If
            textbox3Value = TextBox3.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text &= "7"                        ' Append the number
            If TextBox4b.Text > 10000 Then               ' Test textbox value
                TextBox4b.Text = "7"
            End If
            textbox4bValue = TextBox4b.Text              ' Set relative textbox1Value to textbox1text
        End If
        If TextBox5.Focused Then
            TextBox5.Text &= "7"                        ' Append the number
            If TextBox5.Text > 10000 Then               ' Test textbox value
                TextBox5.Text = "7"
            End If
            textbox5Value = TextBox5.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox6.Focused Then
            TextBox6.Text &= "7"                        ' Append the number
            If TextBox6.Text > 10000 Then               ' Test textbox value
                TextBox6.Text = "7"
            End If
            textbox6Value = TextBox6.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text &= "7"                        ' Append the number
            If TextBox7b.Text > 10000 Then               ' Test textbox value
                TextBox7b.Text = "7"
            End If
            textbox7bValue = TextBox7b.Text              ' Set relative textbox1Value to textbox1text
        End If
        If TextBox8.Focused Then
            TextBox8.Text &= "7"                        ' Append the number
            If TextBox8.Text > 10000 Then               ' Test textbox value
                TextBox8.Text = "7"
            End If
            textbox8Value = TextBox8.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox9.Focused Then
            TextBox9.Text &= "7"                        ' Append the number
            If TextBox9.Text > 10000 Then               ' Test textbox value
                TextBox9.Text = "7"
            End If
            textbox9Value = TextBox9.Text               ' Set relative textbox1Value to textbox1text
        End If
    End Sub

    ''' <summary>
    ''' Digit key 8; same steps as key 1.
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text &= "8"                        ' Append the number
            If TextBox1.Text > 10000 Then               ' Test textbox value
                TextBox1.Text = "8"
            End If
            textbox1Value = TextBox1.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox2.Focused Then
            TextBox2.Text &= "8"                        ' Append the number
            If TextBox2.Text > 10000 Then               ' Test textbox value
                TextBox2.Text = "8"
            End If
            textbox2Value = TextBox2.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox3.Focused Then
            TextBox3.Text &= "8"                        ' Append the number
            If TextBox3.Text > 10000 Then               ' Test textbox value
                TextBox3.Text = "8"
            End If
            textbox3Value = TextBox3.Text               ' Set relative textbox1Value to textbox1text
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text &= "8"                        ' Append the number
            If TextBox4b.Text > 10000 Then               ' Test textbox value
                TextBox4b.Text = "8"
            End If
            textbox4bValue = TextBox4b.Text              ' Set relative textbox1Value to textbox1text
        End If
        If TextBox5.Focused Then
            TextBox5.Text &= "8"                        ' Append the number
            If TextBox5.Text > 10000 Then               ' Test textbox value
                TextBox5.Text = "8"
            End If
            textbox5Value = TextBox5.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox6.Focused Then
            TextBox6.Text &= "8"                        ' Append the number
            If TextBox6.Text > 10000 Then               ' Test textbox value
                TextBox6.Text = "8"
            End If
            textbox6Value = TextBox6.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text &= "8"                        ' Append the number
            If TextBox7b.Text > 10000 Then               ' Test textbox value
                TextBox7b.Text = "8"
            End If
            textbox7bValue = TextBox7b.Text              ' Set relative textbox1Value to textbox1text
        End If
        If TextBox8.Focused Then
            TextBox8.Text &= "8"                        ' Append the number
            If TextBox8.Text > 10000 Then               ' Test textbox value
                TextBox8.Text = "8"
            End If
            textbox8Value = TextBox8.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox9.Focused Then
            TextBox9.Text &= "8"                        ' Append the number
            If TextBox9.Text > 10000 Then               ' Test textbox value
                TextBox9.Text = "8"
            End If
            textbox9Value = TextBox9.Text               ' Set relative textbox1Value to textbox1text
        End If
    End Sub

    ''' <summary>
    ''' Digit key 9; same steps as key 1.
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text &= "9"                        ' Append the number
            If TextBox1.Text > 10000 Then               ' Test textbox value
                TextBox1.Text = "9"
            End If
            textbox1Value = TextBox1.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox2.Focused Then
            TextBox2.Text &= "9"                        ' Append the number
            If TextBox2.Text > 10000 Then               ' Test textbox value
                TextBox2.Text = "9"
            End If
            textbox2Value = TextBox2.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox3.Focused Then
            TextBox3.Text &= "9"                        ' Append the number
            If TextBox3.Text > 10000 Then               ' Test textbox value
                TextBox3.Text = "9"
            End If
            textbox3Value = TextBox3.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text &= "9"                        ' Append the number
            If TextBox4b.Text > 10000 Then               ' Test textbox value
                TextBox4b.Text = "9"
            End If
            textbox4bValue = TextBox4b.Text              ' Set relative textbox1Value to textbox1text
        End If
        If TextBox5.Focused Then
            TextBox5.Text &= "9"                        ' Append the number
            If TextBox5.Text > 10000 Then               ' Test textbox value
                TextBox5.Text = "9"
            End If
            textbox5Value = TextBox5.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox6.Focused Then
            TextBox6.Text &= "9"                        ' Append the number
            If TextBox6.Text > 10000 Then               ' Test textbox value
                TextBox6.Text = "9"
            End If
            textbox6Value = TextBox6.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text &= "9"                        ' Append the number
            If TextBox7b.Text > 10000 Then               ' Test textbox value
                TextBox7b.Text = "9"
            End If
            textbox7bValue = TextBox7b.Text              ' Set relative textbox1Value to textbox1text
        End If
        If TextBox8.Focused Then
            TextBox8.Text &= "9"                        ' Append the number
            If TextBox8.Text > 10000 Then               ' Test textbox value
                TextBox8.Text = "9"
            End If
            textbox8Value = TextBox8.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox9.Focused Then
            TextBox9.Text &= "9"                        ' Append the number
            If TextBox9.Text > 10000 Then               ' Test textbox value
                TextBox9.Text = "9"
            End If
            textbox9Value = TextBox9.Text               ' Set relative textbox1Value to textbox1text
        End If
    End Sub

    ''' <summary>
    ''' Digit key 0. On an empty box it gives "0", and later digits follow it, so "05" converts to
    ''' 5. A value pushed past 10000 restarts at "0".
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text &= "0"                        ' Append the number
            If TextBox1.Text > 10000 Then               ' Test textbox value
                TextBox1.Text = "0"
            End If
            textbox1Value = TextBox1.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox2.Focused Then
            TextBox2.Text &= "0"                        ' Append the number
            If TextBox2.Text > 10000 Then               ' Test textbox value
                TextBox2.Text = "0"
            End If
            textbox2Value = TextBox2.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox3.Focused Then
            TextBox3.Text &= "0"                        ' Append the number
            If TextBox3.Text > 10000 Then               ' Test textbox value
                TextBox3.Text = "0"
            End If
            textbox3Value = TextBox3.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text &= "0"                        ' Append the number
            If TextBox4b.Text > 10000 Then               ' Test textbox value
                TextBox4b.Text = "0"
            End If
            textbox4bValue = TextBox4b.Text              ' Set relative textbox1Value to textbox1text
        End If
        If TextBox5.Focused Then
            TextBox5.Text &= "0"                        ' Append the number
            If TextBox5.Text > 10000 Then               ' Test textbox value
                TextBox5.Text = "0"
            End If
            textbox5Value = TextBox5.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox6.Focused Then
            TextBox6.Text &= "0"                        ' Append the number
            If TextBox6.Text > 10000 Then               ' Test textbox value
                TextBox6.Text = "0"
            End If
            textbox6Value = TextBox6.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text &= "0"                        ' Append the number
            If TextBox7b.Text > 10000 Then               ' Test textbox value
                TextBox7b.Text = "0"
            End If
            textbox7bValue = TextBox7b.Text              ' Set relative textbox1Value to textbox1text
        End If
        If TextBox8.Focused Then
            TextBox8.Text &= "0"                        ' Append the number
            If TextBox8.Text > 10000 Then               ' Test textbox value
                TextBox8.Text = "0"
            End If
            textbox8Value = TextBox8.Text               ' Set relative textbox1Value to textbox1text
        End If
        If TextBox9.Focused Then
            TextBox9.Text &= "0"                        ' Append the number
            If TextBox9.Text > 10000 Then               ' Test textbox value
                TextBox9.Text = "0"
            End If
            textbox9Value = TextBox9.Text               ' Set relative textbox1Value to textbox1text
        End If
    End Sub

    ''' <summary>
    ''' Clear key. The first press clears the focused box and sets clrcounter to 1. A second press
    ''' with no digit press or focus change in between clears all nine boxes.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        ' if clear is hit twice selected fields will be cleared.
        If clrcounter = 1 Then                          ' Second time hit
            TextBox1.Text = ""                          ' Clear all textComboBox
            textbox1Value = 0                           ' Clear all string values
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

            clrcounter = 0                       ' Reset clear counter
            ' The single-box checks below still run in this same press, against whichever box is
            ' focused at that point.
            TextBox1.Focus()
        End If
        ' Sets clearcounter = 1 and gives user 1 chance to abort clear.
        If TextBox1.Focused Then                ' Check for selected textbox
            TextBox1.Text = ""                  ' Clear selected textbox
            textbox1Value = 0
            clrcounter = 1                      ' Set clrcounter = 1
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


    ' These next nine subs fix a bug in the STF clear functionality that required 2 clicks 
    ' instead of one.  They reset clrcounter to 0 whenever the textbox gets focus.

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

#End Region

    ''' <summary>
    ''' Enter key. Focus moves through set, weight, reps row by row: 1, 2, 3, 4b, 5, 6, 7b, 8, 9,
    ''' then back to 1. With no box focused, nothing moves.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' This Subroutine will allow the "enter" button on the keyboard to change the
        ' current focus of the textboxes. It does this by checking to see which textbox
        ' is currently focused, then it will focus the next textbox by using the focus
        ' method of textbox object. Note that counter and the if statement are used
        ' to ensure that only one of the textboxes is focused at a time.

        Dim counter As Integer = 0 ' This variable keeps each line after the first from 
        ' executing if its if statement is TRUE. It makes them "else if" rather than just
        ' "if" statements. Otherwise, they would execute each time the enter button is
        ' pressed which is not the functionality that we want.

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
        If TextBox9.Focused And counter = 0 Then
            TextBox1.Focus()
            counter = 1
        End If
    End Sub

    ''' <summary>
    ''' Stores three rows, one per set line, each with today's date and the exercise name.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        ' This subroutine will save the form data for the workout volume tracking form for
        ' this exercise. Note that tests are done to see if the fields have been filled. If
        ' they have not the "0" will be entered for the field before the data is entered into
        ' the database. The counter is needed to keep this subroutine from being run
        ' multiple times due to a touch screen bug.
        If savecounter = 0 Then

            '------ Next 27 lines Test Textboxes for contents --- And if empty place "0"
            '------ into the textbox. 
            If TextBox1.Text = "" Then
                ' Converting an empty string to Integer throws, so blank boxes get "0" before the
                ' conversions below. A blank set line is therefore stored as a row of zeros, not
                ' skipped.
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

            ' The values are read again from the text rather than from the keypad fields. Text can
            ' also arrive by recall or by direct typing, and neither of those updates the
            ' textboxNValue fields.
            textbox1Value = TextBox1.Text
            textbox2Value = TextBox2.Text
            textbox3Value = TextBox3.Text
            textbox4bValue = TextBox4b.Text
            textbox5Value = TextBox5.Text
            textbox6Value = TextBox6.Text
            textbox7bValue = TextBox7b.Text
            textbox8Value = TextBox8.Text
            textbox9Value = TextBox9.Text
            savecounter = 1                                  ' Keep counter from being incremented.

            '   Section Begins setting form values to variables for entry into the database.

            exSet1 = textbox1Value                       ' Set Values for SET1,WEIGHT1,REPS1
            exWeight1 = textbox2Value
            exReps1 = textbox3Value

            exSet2 = textbox4bValue                      ' Set Values for SET2,WEIGHT2,REPS2
            exWeight2 = textbox5Value
            exReps2 = textbox6Value

            exSet3 = textbox7bValue                      ' Set Values for SET3,WEIGHT3,REPS3
            exWeight3 = textbox8Value
            exReps3 = textbox9Value


            exSet1 = textbox1Value                       ' Set Values for SET1,WEIGHT1,REPS1
            exWeight1 = textbox2Value
            exReps1 = textbox3Value

            exSet2 = textbox4bValue                      ' Set Values for SET2,WEIGHT2,REPS2
            exWeight2 = textbox5Value
            exReps2 = textbox6Value

            exSet3 = textbox7bValue                      ' Set Values for SET3,WEIGHT3,REPS3
            exWeight3 = textbox8Value
            exReps3 = textbox9Value

            ' Date.Today carries no time of day, so every save made on one day stores the same
            ' date value. Recall sorts by date first, then by exercise_id, so of two saves on the
            ' same day the later one is recalled.
            workout_date = Date.Today()

            Dim mbresult As MsgBoxResult

            '===============Begin Database Update Code ============================================

            Dim select_date As DateTime = workout_date                      '=== Set parameter for SELECT query
            ' Every row gets this same user_name, and recall does not filter on it.
            user_name = "xxx"
            ' This must equal the name autofill searches for, or the saved rows are never
            ' recalled.
            thisexercise = "Floor Crunches"


            ' Declared outside Try so that Finally can reach it.
            Dim mdconnection As SqlCeConnection = Nothing
            Try
                '== Create Connection
                mdconnection = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
                ' Commands can be built on the closed connection; they only execute after Open.
                Dim sqlCommand1 As SqlCeCommand = mdconnection.CreateCommand()           '=== Query creates SqlCeCommand object
                Dim sqlCommand2 As SqlCeCommand = mdconnection.CreateCommand()           '=== Query creates SqlCeCommand object
                Dim sqlCommand3 As SqlCeCommand = mdconnection.CreateCommand()           '=== Query creates SqlCeCommand object


                ' Each ? is bound by position, so the Parameters.Add calls have to follow the
                ' order of the column list.
                sqlCommand1.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                sqlCommand1.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                sqlCommand1.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                sqlCommand1.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                sqlCommand1.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                sqlCommand1.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                sqlCommand1.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                sqlCommand1.Parameters("user_name").Value = user_name
                sqlCommand1.Parameters("date").Value = workout_date
                sqlCommand1.Parameters("exercise").Value = thisexercise
                sqlCommand1.Parameters("set_number").Value = exSet1
                sqlCommand1.Parameters("weight").Value = exWeight1
                sqlCommand1.Parameters("reps").Value = exReps1

                ' Opened once, and the same connection serves all three inserts. Finally closes
                ' it.
                mdconnection.Open()                                                      '=== Connection opened to the datbase
                ' No transaction wraps the three inserts, so if a later one fails, the rows
                ' already written stay.
                sqlCommand1.ExecuteNonQuery()                                            '=== Execute the query with the Parameters

                ' Same statement and parameter layout as sqlCommand1; only the set 2 values
                ' differ.
                sqlCommand2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                sqlCommand2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                sqlCommand2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                sqlCommand2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                sqlCommand2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                sqlCommand2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                sqlCommand2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                sqlCommand2.Parameters("user_name").Value = user_name
                sqlCommand2.Parameters("date").Value = workout_date
                sqlCommand2.Parameters("exercise").Value = thisexercise
                sqlCommand2.Parameters("set_number").Value = exSet2
                sqlCommand2.Parameters("weight").Value = exWeight2
                sqlCommand2.Parameters("reps").Value = exReps2

                sqlCommand2.ExecuteNonQuery()                                            '=== Execute the query with the Parameters

                ' Same layout again, carrying the set 3 values.
                sqlCommand3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                sqlCommand3.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                sqlCommand3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                sqlCommand3.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                sqlCommand3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                sqlCommand3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                sqlCommand3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                sqlCommand3.Parameters("user_name").Value = user_name
                sqlCommand3.Parameters("date").Value = workout_date
                sqlCommand3.Parameters("exercise").Value = thisexercise
                sqlCommand3.Parameters("set_number").Value = exSet3
                sqlCommand3.Parameters("weight").Value = exWeight3
                sqlCommand3.Parameters("reps").Value = exReps3

                sqlCommand3.ExecuteNonQuery()                                            '=== Execute the query with the Parameters
            Catch sqlexception As SqlCeException                                         '=== Error Trap
                MsgBox("Your " & thisexercise & " sets could not be saved. " & sqlexception.Message, _
                       MsgBoxStyle.OkOnly, "Workout Wizard")
                savecounter = 0
                Exit Sub
            Finally
                ' Close runs only when Open succeeded.
                If mdconnection.State = ConnectionState.Open Then                        '=== Test to see if the connection is open
                    mdconnection.Close()                                                 '=== Close the Connection
                End If
            End Try

            '============ End Database Update Code ==========================================================================================================================

            mbresult = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", _
                              MsgBoxStyle.YesNo, "Workout Wizard")                   'Message Specific to current form
            ' Clearing the boxes keeps the form open for another three sets.
            If mbresult = MsgBoxResult.Yes Then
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

                ' If the box was checked, this fires CheckStateChanged. That handler clears the
                ' boxes again and sets checkboxcounter back to 0, which keeps the counter in step
                ' with the box. If the box was already unchecked, no event fires and the counter
                ' is left as it was.
                Me.CheckBox1.CheckState = CheckState.Unchecked

                TextBox1.Focus()
            End If
            If mbresult = MsgBoxResult.No Then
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

                ' Hide keeps this instance alive. The boxes and check box were just reset, so the
                ' next showing starts empty.
                Me.Hide()
            End If
            ' Reset only after the dialog is answered, so a save tap that arrives while this save
            ' runs does nothing.
            savecounter = 0
        End If

    End Sub

    ''' <summary>
    ''' This fires for user taps and also when code sets CheckState. checkboxcounter flips on every
    ''' change, so checking recalls and unchecking clears only while the counter matches the box
    ''' state.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged

        If checkboxcounter = 0 Then
            autofill()
            checkboxcounter = checkboxcounter + 1
        Else
            ' Unchecking clears the boxes, including anything typed after the recall.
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
    ''' Fills the nine boxes from the three lines of the last save stored for this exercise.
    ''' When the newest date has fewer than three rows, the rest stay blank.
    ''' </summary>
    Public Sub autofill()

        Dim command As SqlCeCommand
        Dim connection As SqlCeConnection
        Dim reader As SqlCeDataReader
        Dim chkCounter As Integer = 1
        Dim lastdate As Date

        ' Must match the exercise name written by save.
        thisexercise = "Floor Crunches"

        ' The boxes are emptied first and refilled below.
        TextBox1.Text = ""                  ' Clear all textComboBox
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


        ' Same database file that save writes to.
        connection = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        connection.Open()

        ' Rows saved from a blank set line, all zeros, are read too.
        Dim sql As String = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        sql &= "(exercise = ?"
        ' Rows come newest date first, and within a date, newest row first: the last save, its
        ' third line first.
        sql &= ")  ORDER BY date DESC,exercise_id DESC"
        command = New SqlCeCommand(sql, connection)
        command.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        command.Parameters("exercise").Value = thisexercise
        reader = command.ExecuteReader()

        ' Only the first three rows of the newest date are kept.
        Do While reader.Read
            If chkCounter = 1 Then lastdate = CDate(reader("date"))
            If CDate(reader("date")) <> lastdate Then Exit Do
            ' chkCounter starts at 1 and counts the rows read.
            If chkCounter = 3 Then
                ' The columns come back as objects and are converted to Integer on assignment, so
                ' a NULL in any of them would fail the conversion.
                SET1 = reader("set_number")
                WEIGHT1 = reader("weight")
                REPS1 = reader("reps")

            ElseIf chkCounter = 2 Then
                SET2 = reader("set_number")
                WEIGHT2 = reader("weight")
                REPS2 = reader("reps")

            ElseIf chkCounter = 1 Then
                SET3 = reader("set_number")
                WEIGHT3 = reader("weight")
                REPS3 = reader("reps")
            End If
            chkCounter = chkCounter + 1
        Loop

        reader.Close()
        connection.Close()

        ' The message shows when no row was read.
        If chkCounter = 1 Then
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
        End If

        ' Save stores blanks as 0, so a 0 is turned back into a blank box. The textboxNValue
        ' fields are not set here, which is fine because save reads the boxes directly.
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
