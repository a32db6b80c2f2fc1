Imports System.Data.SqlServerCe

Partial Public Class Cable_Abductors_Sheet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This sheet logs three sets, one per row: TextBox1, TextBox2 and TextBox3 hold set, weight
    ''' and reps of the first row; TextBox4b, TextBox5 and TextBox6 the second; TextBox7b, TextBox8
    ''' and TextBox9 the third. PictureBox1 to PictureBox9 type the digits 1 to 9, PictureBox10
    ''' types 0, PictureBox11 is enter, PictureBox12 is clear and PictureBox13 is save.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Keeps at most one home form in formTracker: an existing one is closed before a new one is
    ''' built and shown. This sheet is neither hidden nor closed here.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If formTracker.frmWorkoutWizard Is Nothing Then
            'no form available, create one an load it.
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        Else
            'we had a form already, close it and make a new one of the same type
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub

    'ceate variables for the textbox values
    Dim textbox1Value As Integer
    Dim textbox2Value As Integer
    Dim textbox3Value As Integer
    Dim textbox4bValue As Integer
    Dim textbox5Value As Integer
    Dim textbox6Value As Integer
    Dim textbox7bValue As Integer
    Dim textbox8Value As Integer
    Dim textbox9Value As Integer
    'create flag for Clear button
    Dim clrcounter As Integer = 0
    'create flag for Save button
    Dim savecounter As Integer = 0

    'declare database fields to be saved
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

    'dimension variable for autofill checkbox
    Dim checkboxcounter As Integer = 0

    'create variables for autofill set numbers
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
    ''' Give TextBox1 focus at once, because every keypad handler ignores a tap when no box has
    ''' focus.
    ''' </summary>
    Private Sub Cable_Abductors_Sheet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'bring focus to TextBox1
        TextBox1.Focus()

    End Sub

    ''' <summary>
    ''' Digit 1 key. The handlers for PictureBox1 to PictureBox10 all follow this pattern, so a
    ''' change to the rules here must be repeated in all ten.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

        ' Typing cancels a pending clear-all, so the clear key only clears everything on two taps
        ' in a row.
        clrcounter = 0 'clear the clear button flag

        'perform data entry only if the textbox has focus
        If TextBox1.Focused Then 'entering value to textbox1
            ' The digit is appended as text, so the box builds a number left to right.
            TextBox1.Text = TextBox1.Text & "1"
            ' VB converts the text to a number for this comparison. Anything over 10000 restarts
            ' the box with just the new digit: "1000" then 1 gives "10001", which becomes "1".
            ' "10000" itself is kept. If the box holds non-numeric text typed in directly, the
            ' conversion throws InvalidCastException.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If
            ' Keeps the Integer copy in step with the text. Save re-reads the text in any case.
            textbox1Value = CInt(TextBox1.Text)
        End If

        ' Plain Ifs rather than ElseIf are enough: only one box can hold focus and a digit tap
        ' does not move it, so at most one branch runs.
        If TextBox2.Focused Then 'entering value to textbox2
            TextBox2.Text = TextBox2.Text & "1"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "1"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused Then 'entering value to textbox3
            TextBox3.Text = TextBox3.Text & "1"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "1"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused Then 'entering value to textbox4b
            TextBox4b.Text = TextBox4b.Text & "1"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "1"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused Then 'entering value to textbox5
            TextBox5.Text = TextBox5.Text & "1"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "1"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused Then 'entering value to textbox6
            TextBox6.Text = TextBox6.Text & "1"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "1"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused Then 'entering value to textbox7b
            TextBox7b.Text = TextBox7b.Text & "1"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "1"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused Then 'entering value to textbox8
            TextBox8.Text = TextBox8.Text & "1"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "1"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused Then 'entering value to textbox9
            TextBox9.Text = TextBox9.Text & "1"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "1"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub 'numeric button

    ''' <summary>
    ''' Digit 2 key, with the same focus and 10000 rules as the digit 1 key.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click

        clrcounter = 0 'clear the clear button flag

        'perform data entry only if the textbox has focus
        If TextBox1.Focused Then 'entering value to textbox1
            TextBox1.Text = TextBox1.Text & "2"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "2"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused Then 'entering value to textbox2
            TextBox2.Text = TextBox2.Text & "2"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "2"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused Then 'entering value to textbox3
            TextBox3.Text = TextBox3.Text & "2"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "2"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused Then 'entering value to textbox4b
            TextBox4b.Text = TextBox4b.Text & "2"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "2"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused Then 'entering value to textbox5
            TextBox5.Text = TextBox5.Text & "2"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "2"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused Then 'entering value to textbox6
            TextBox6.Text = TextBox6.Text & "2"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "2"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused Then 'entering value to textbox7b
            TextBox7b.Text = TextBox7b.Text & "2"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "2"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused Then 'entering value to textbox8
            TextBox8.Text = TextBox8.Text & "2"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "2"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused Then 'entering value to textbox9
            TextBox9.Text = TextBox9.Text & "2"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "2"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub 'numeric button

    ''' <summary>
    ''' Digit 3 key, with the same focus and 10000 rules as the digit 1 key.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click

        clrcounter = 0 'clear the clear button flag

        'perform data entry only if the textbox has focus
        If TextBox1.Focused Then 'entering value to textbox1
            TextBox1.Text = TextBox1.Text & "3"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "3"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused Then 'entering value to textbox2
            TextBox2.Text = TextBox2.Text & "3"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "3"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused Then 'entering value to textbox3
            TextBox3.Text = TextBox3.Text & "3"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "3"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused Then 'entering value to textbox4b
            TextBox4b.Text = TextBox4b.Text & "3"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "3"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused Then 'entering value to textbox5
            TextBox5.Text = TextBox5.Text & "3"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "3"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused Then 'entering value to textbox6
            TextBox6.Text = TextBox6.Text & "3"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "3"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused Then 'entering value to textbox7b
            TextBox7b.Text = TextBox7b.Text & "3"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "3"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused Then 'entering value to textbox8
            TextBox8.Text = TextBox8.Text & "3"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "3"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused Then 'entering value to textbox9
            TextBox9.Text = TextBox9.Text & "3"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "3"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub 'numeric button

    ''' <summary>
    ''' Digit 4 key, with the same focus and 10000 rules as the digit 1 key.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.Click

        clrcounter = 0 'clear the clear button flag

        'perform data entry only if the textbox has focus
        If TextBox1.Focused Then 'entering value to textbox1
            TextBox1.Text = TextBox1.Text & "4"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "4"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused Then 'entering value to textbox2
            TextBox2.Text = TextBox2.Text & "4"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "4"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused Then 'entering value to textbox3
            TextBox3.Text = TextBox3.Text & "4"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "4"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused Then 'entering value to textbox4b
            TextBox4b.Text = TextBox4b.Text & "4"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "4"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused Then 'entering value to textbox5
            TextBox5.Text = TextBox5.Text & "4"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "4"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused Then 'entering value to textbox6
            TextBox6.Text = TextBox6.Text & "4"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "4"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused Then 'entering value to textbox7b
            TextBox7b.Text = TextBox7b.Text & "4"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "4"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused Then 'entering value to textbox8
            TextBox8.Text = TextBox8.Text & "4"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "4"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused Then 'entering value to textbox9
            TextBox9.Text = TextBox9.Text & "4"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "4"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub 'numeric button

    ''' <summary>
    ''' Digit 5 key, with the same focus and 10000 rules as the digit 1 key.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.Click

        clrcounter = 0 'clear the clear button flag

        'perform data entry only if the textbox has focus
        If TextBox1.Focused Then 'entering value to textbox1
            TextBox1.Text = TextBox1.Text & "5"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "5"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused Then 'entering value to textbox2
            TextBox2.Text = TextBox2.Text & "5"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "5"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused Then 'entering value to textbox3
            TextBox3.Text = TextBox3.Text & "5"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "5"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused Then 'entering value to textbox4b
            TextBox4b.Text = TextBox4b.Text & "5"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "5"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused Then 'entering value to textbox5
            TextBox5.Text = TextBox5.Text & "5"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "5"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused Then 'entering value to textbox6
            TextBox6.Text = TextBox6.Text & "5"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "5"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused Then 'entering value to textbox7b
            TextBox7b.Text = TextBox7b.Text & "5"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "5"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused Then 'entering value to textbox8
            TextBox8.Text = TextBox8.Text & "5"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "5"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused Then 'entering value to textbox9
            TextBox9.Text = TextBox9.Text & "5"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "5"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub 'numeric button

    ''' <summary>
    ''' Digit 6 key, with the same focus and 10000 rules as the digit 1 key.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.Click

        clrcounter = 0 'clear the clear button flag

        'perform data entry only if the textbox has focus
        If TextBox1.Focused Then 'entering value to textbox1
            TextBox1.Text = TextBox1.Text & "6"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "6"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused Then 'entering value to textbox2
            TextBox2.Text = TextBox2.Text & "6"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "6"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused Then 'entering value to textbox3
            TextBox3.Text = TextBox3.Text & "6"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "6"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused Then 'entering value to textbox4b
            TextBox4b.Text = TextBox4b.Text & "6"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "6"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused Then 'entering value to textbox5
            TextBox5.Text = TextBox5.Text & "6"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "6"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused Then 'entering value to textbox6
            TextBox6.Text = TextBox6.Text & "6"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "6"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused Then 'entering value to textbox7b
            TextBox7b.Text = TextBox7b.Text & "6"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "6"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused Then 'entering value to textbox8
            TextBox8.Text = TextBox8.Text & "6"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "6"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused Then 'entering value to textbox9
            TextBox9.Text = TextBox9.Text & "6"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "6"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub 'numeric button

    ''' <summary>
    ''' Digit 7 key, with the same focus and 10000 rules as the digit 1 key.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox7.Click

        clrcounter = 0 'clear the clear button flag

        'perform data entry only if the textbox has focus
        If TextBox1.Focused Then 'entering value to textbox1
            TextBox1.Text = TextBox1.Text & "7"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "7"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused Then 'entering value to textbox2
            TextBox2.Text = TextBox2.Text & "7"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "7"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused Then 'entering value to textbox3
            TextBox3.Text = TextBox3.Text & "7"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "7"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused Then 'entering value to textbox4b
            TextBox4b.Text = TextBox4b.Text & "7"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "7"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused Then 'entering value to textbox5
            TextBox5.Text = TextBox5.Text & "7"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "7"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused Then 'entering value to textbox6
            TextBox6.Text = TextBox6.Text & "7"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "7"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused Then 'entering value to textbox7b
            TextBox7b.Text = TextBox7b.Text & "7"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "7"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused Then 'entering value to textbox8
            TextBox8.Text = TextBox8.Text & "7"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "7"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused Then 'entering value to textbox9
            TextBox9.Text = TextBox9.Text & "7"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "7"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub 'numeric button

    ''' <summary>
    ''' Digit 8 key, with the same focus and 10000 rules as the digit 1 key.
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox8.Click

        clrcounter = 0 'clear the clear button flag

        'perform data entry only if the textbox has focus
        If TextBox1.Focused Then 'entering value to textbox1
            TextBox1.Text = TextBox1.Text & "8"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "8"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused Then 'entering value to textbox2
            TextBox2.Text = TextBox2.Text & "8"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "8"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused Then 'entering value to textbox3
            TextBox3.Text = TextBox3.Text & "8"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "8"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused Then 'entering value to textbox4b
            TextBox4b.Text = TextBox4b.Text & "8"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "8"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused Then 'entering value to textbox5
            TextBox5.Text = TextBox5.Text & "8"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "8"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused Then 'entering value to textbox6
            TextBox6.Text = TextBox6.Text & "8"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "8"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused Then 'entering value to textbox7b
            TextBox7b.Text = TextBox7b.Text & "8"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "8"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused Then 'entering value to textbox8
            TextBox8.Text = TextBox8.Text & "8"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "8"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused Then 'entering value to textbox9
            TextBox9.Text = TextBox9.Text & "8"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "8"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub 'numeric button

    ''' <summary>
    ''' Digit 9 key, with the same focus and 10000 rules as the digit 1 key.
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox9.Click

        clrcounter = 0 'clear the clear button flag

        'perform data entry only if the textbox has focus
        If TextBox1.Focused Then 'entering value to textbox1
            TextBox1.Text = TextBox1.Text & "9"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "9"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused Then 'entering value to textbox2
            TextBox2.Text = TextBox2.Text & "9"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "9"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused Then 'entering value to textbox3
            TextBox3.Text = TextBox3.Text & "9"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "9"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused Then 'entering value to textbox4b
            TextBox4b.Text = TextBox4b.Text & "9"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "9"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused Then 'entering value to textbox5
            TextBox5.Text = TextBox5.Text & "9"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "9"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused Then 'entering value to textbox6
            TextBox6.Text = TextBox6.Text & "9"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "9"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused Then 'entering value to textbox7b
            TextBox7b.Text = TextBox7b.Text & "9"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "9"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused Then 'entering value to textbox8
            TextBox8.Text = TextBox8.Text & "9"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "9"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused Then 'entering value to textbox9
            TextBox9.Text = TextBox9.Text & "9"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "9"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub 'numeric button

    ''' <summary>
    ''' Zero key. Leading zeros stay in the text: "0" then 5 shows "05" but stores 5. "1000" then 0
    ''' gives "10000", which is kept because the test is strictly greater.
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox10.Click

        clrcounter = 0 'clear the clear button flag

        'perform data entry only if the textbox has focus
        If TextBox1.Focused Then 'entering value to textbox1
            TextBox1.Text = TextBox1.Text & "0"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "0"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused Then 'entering value to textbox2
            TextBox2.Text = TextBox2.Text & "0"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "0"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused Then 'entering value to textbox3
            TextBox3.Text = TextBox3.Text & "0"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "0"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused Then 'entering value to textbox4b
            TextBox4b.Text = TextBox4b.Text & "0"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "0"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused Then 'entering value to textbox5
            TextBox5.Text = TextBox5.Text & "0"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "0"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused Then 'entering value to textbox6
            TextBox6.Text = TextBox6.Text & "0"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "0"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused Then 'entering value to textbox7b
            TextBox7b.Text = TextBox7b.Text & "0"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "0"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused Then 'entering value to textbox8
            TextBox8.Text = TextBox8.Text & "0"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "0"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused Then 'entering value to textbox9
            TextBox9.Text = TextBox9.Text & "0"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "0"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub 'numeric button

    ''' <summary>
    ''' Clear key, in two stages. The first tap empties only the focused box and arms clrcounter. A
    ''' second tap, with no digit typed and no focus change in between, empties all nine boxes and
    ''' returns to TextBox1.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox12.Click

        'clear button

        If clrcounter = 1 Then 'if first clear button click occured, then clear all entries
            'ie:clear flag = 1

            'clear textbox1
            TextBox1.Text = ""
            textbox1Value = 0

            'clear textbox2
            TextBox2.Text = ""
            textbox2Value = 0

            'clear textbox3
            TextBox3.Text = ""
            textbox3Value = 0

            'clear textbox4b
            TextBox4b.Text = ""
            textbox4bValue = 0

            'clear textbox5
            TextBox5.Text = ""
            textbox5Value = 0

            'clear textbox6
            TextBox6.Text = ""
            textbox6Value = 0

            'clear textbox7b
            TextBox7b.Text = ""
            textbox7bValue = 0

            'clear textbox8
            TextBox8.Text = ""
            textbox8Value = 0

            'clear textbox9
            TextBox9.Text = ""
            textbox9Value = 0

            'reset the clear button flag
            clrcounter = 0

            'return focus to the textbox1
            TextBox1.Focus()

        End If 'clear all entries

        ' These checks must stay below the clear-all block. They set clrcounter to 1, so if they
        ' ran first, a single tap would fall straight into clearing everything. After a clear-all,
        ' TextBox1 has focus, so its check here also runs and leaves the flag at 1. A further tap
        ' then clears all again.
        If TextBox1.Focused Then 'if a sing;e textbox, such as textbox1 has the focus
            TextBox1.Text = "" 'clear the field
            textbox1Value = 0
            clrcounter = 1 'set flag to allow clearing all fields on next right click
        End If

        If TextBox2.Focused Then 'if a sing;e textbox, such as textbox1 has the focus
            TextBox2.Text = "" 'clear the field
            textbox2Value = 0
            clrcounter = 1 'set flag to allow clearing all fields on next right click
        End If

        If TextBox3.Focused Then 'if a sing;e textbox, such as textbox1 has the focus
            TextBox3.Text = "" 'clear the field
            textbox3Value = 0
            clrcounter = 1 'set flag to allow clearing all fields on next right click
        End If

        If TextBox4b.Focused Then 'if a sing;e textbox, such as textbox1 has the focus
            TextBox4b.Text = "" 'clear the field
            textbox4bValue = 0
            clrcounter = 1 'set flag to allow clearing all fields on next right click
        End If

        If TextBox5.Focused Then 'if a sing;e textbox, such as textbox1 has the focus
            TextBox5.Text = "" 'clear the field
            textbox5Value = 0
            clrcounter = 1 'set flag to allow clearing all fields on next right click
        End If

        If TextBox6.Focused Then 'if a sing;e textbox, such as textbox1 has the focus
            TextBox6.Text = "" 'clear the field
            textbox6Value = 0
            clrcounter = 1 'set flag to allow clearing all fields on next right click
        End If

        If TextBox7b.Focused Then 'if a sing;e textbox, such as textbox1 has the focus
            TextBox7b.Text = "" 'clear the field
            textbox7bValue = 0
            clrcounter = 1 'set flag to allow clearing all fields on next right click
        End If

        If TextBox8.Focused Then 'if a sing;e textbox, such as textbox1 has the focus
            TextBox8.Text = "" 'clear the field
            textbox8Value = 0
            clrcounter = 1 'set flag to allow clearing all fields on next right click
        End If

        If TextBox9.Focused Then 'if a sing;e textbox, such as textbox1 has the focus
            TextBox9.Text = "" 'clear the field
            textbox9Value = 0
            clrcounter = 1 'set flag to allow clearing all fields on next right click
        End If

    End Sub 'return arrow button

    ''' <summary>
    ''' Moving into any box disarms the clear-all. The Focus calls in the enter and clear handlers
    ''' also raise this event.
    ''' </summary>
    Private Sub TextBox1_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        clrcounter = 0 'reset clear flag
    End Sub

    Private Sub TextBox2_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus
        clrcounter = 0 'reset clear flag
    End Sub

    Private Sub TextBox3_focued(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.GotFocus
        clrcounter = 0 'reset clear flag
    End Sub

    Private Sub TextBox4b_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4b.GotFocus
        clrcounter = 0 'reset clear flag
    End Sub

    Private Sub TextBox5_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.GotFocus
        clrcounter = 0 'reset clear flag
    End Sub

    Private Sub TextBox6_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox6.GotFocus
        clrcounter = 0 'reset clear flag
    End Sub

    Private Sub TextBox7b_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox7b.GotFocus
        clrcounter = 0 'reset clear flag
    End Sub

    Private Sub TextBox8_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox8.GotFocus
        clrcounter = 0 'reset clear flag
    End Sub

    Private Sub TextBox9_focused(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox9.GotFocus
        clrcounter = 0 'reset clear flag
    End Sub

    ''' <summary>
    ''' Enter key. It moves focus through the boxes row by row: TextBox1, 2, 3, 4b, 5, 6, 7b, 8, 9
    ''' and back to TextBox1. If no box has focus, nothing moves.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox11.Click

        'use enter button to increment the set number
        'by changing the focus to the textbox in the
        'cell immediately to the right in the next row
        'for the same exercise

        Dim enterflag As Integer = 0

        ' enterflag is needed because Focus takes effect at once. Without it, the next If would
        ' see TextBox2 focused and move on again, cascading to the end in one tap.
        If TextBox1.Focused And enterflag = 0 Then
            TextBox2.Focus()
            enterflag = 1
        End If

        If TextBox2.Focused And enterflag = 0 Then
            TextBox3.Focus()
            enterflag = 1
        End If

        If TextBox3.Focused And enterflag = 0 Then
            TextBox4b.Focus()
            enterflag = 1
        End If

        If TextBox4b.Focused And enterflag = 0 Then
            TextBox5.Focus()
            enterflag = 1
        End If

        If TextBox5.Focused And enterflag = 0 Then
            TextBox6.Focus()
            enterflag = 1
        End If

        If TextBox6.Focused And enterflag = 0 Then
            TextBox7b.Focus()
            enterflag = 1
        End If

        If TextBox7b.Focused And enterflag = 0 Then
            TextBox8.Focus()
            enterflag = 1
        End If

        If TextBox8.Focused And enterflag = 0 Then
            TextBox9.Focus()
            enterflag = 1
        End If

        ' Wraps from the last reps box back to the first set box.
        If TextBox9.Focused And enterflag = 0 Then
            TextBox1.Focus()
            enterflag = 1
        End If

    End Sub 'enter button

    ''' <summary>
    ''' Save key. It writes the three rows as three records in workout_ppc, then asks whether more
    ''' sets follow and clears the sheet either way.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox13.Click

        ' savecounter is 1 from the end of the text conversions until the reset at the end of this
        ' block, so the handler does nothing if it is entered again before that. Only reaching the
        ' end, or a failed save, puts it back to 0.
        If savecounter = 0 Then

            'save button
            'store/reset all entries

            'save the exercise entries, also checking if textbox values missing

            If TextBox1.Text = "" Then
                ' Empty boxes become "0". Otherwise the Integer conversions below would fail on
                ' "". The user briefly sees the zeros; autofill later shows zeros as blanks again.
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

            'cleanup up
            textbox1Value = TextBox1.Text
            ' Each value is re-read from its box text, not taken from the keypad copies. autofill
            ' fills only the text, so without this, autofilled sets would save whatever the copies
            ' last held.
            textbox2Value = TextBox2.Text
            textbox3Value = TextBox3.Text
            textbox4bValue = TextBox4b.Text
            textbox5Value = TextBox5.Text
            textbox6Value = TextBox6.Text
            textbox7bValue = TextBox7b.Text
            textbox8Value = TextBox8.Text
            textbox9Value = TextBox9.Text

            savecounter = 1

            'clean up end

            exSet1 = textbox1Value
            exWeight1 = textbox2Value
            exReps1 = textbox3Value

            exSet2 = textbox4bValue
            exWeight2 = textbox5Value
            exReps2 = textbox6Value

            exSet3 = textbox7bValue
            exWeight3 = textbox8Value
            exReps3 = textbox9Value

            'clean up

            exSet1 = textbox1Value
            exWeight1 = textbox2Value
            exReps1 = textbox3Value

            exSet2 = textbox4bValue
            exWeight2 = textbox5Value
            exReps2 = textbox6Value

            exSet3 = textbox7bValue
            exWeight3 = textbox8Value
            exReps3 = textbox9Value

            'clean up end

            workout_date = Today 'set workout_date to system date

            'dimension variable for msgBox's return value 
            Dim msgboxanswer As MsgBoxResult

            Dim myconnection As SqlCeConnection

            user_name = "xxx"
            ' This name must match the one autofill filters on, or saved sets will never be found
            ' again.
            thisexercise = "Cable Abductors"

            ' Assigned before the Try so the Finally block can read it.
            myconnection = Nothing

            'create the database connection
            Try
                ' Same database file that autofill opens; both paths have to change together.
                myconnection = New System.Data.SqlServerCe.SqlCeConnection("Data Source =" & "\My Documents\pww_dbase.sdf")

                'create the database commands
                Dim cmd1 As SqlCeCommand = myconnection.CreateCommand()
                Dim cmd2 As SqlCeCommand = myconnection.CreateCommand()
                Dim cmd3 As SqlCeCommand = myconnection.CreateCommand()

                'add the data for the first record
                cmd1.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                ' With ? markers the parameters bind by position, so they must be added in the
                ' order of the column list. The names only serve to set the values below.
                cmd1.Parameters.Add(New SqlCeParameter("user_name", System.Data.SqlDbType.NChar, 30))
                cmd1.Parameters.Add(New SqlCeParameter("date", System.Data.SqlDbType.DateTime))
                cmd1.Parameters.Add(New SqlCeParameter("exercise", System.Data.SqlDbType.NChar, 35))
                cmd1.Parameters.Add(New SqlCeParameter("set_number", System.Data.SqlDbType.Int))
                cmd1.Parameters.Add(New SqlCeParameter("weight", System.Data.SqlDbType.Int))
                cmd1.Parameters.Add(New SqlCeParameter("reps", System.Data.SqlDbType.Int))

                'set the values
                cmd1.Parameters("user_name").Value = user_name
                ' workout_date holds Today, so its time part is midnight. Every save made on one
                ' day carries the same date; autofill tells same-day saves apart by exercise_id.
                cmd1.Parameters("date").Value = workout_date
                cmd1.Parameters("exercise").Value = thisexercise
                cmd1.Parameters("set_number").Value = exSet1
                cmd1.Parameters("weight").Value = exWeight1
                cmd1.Parameters("reps").Value = exReps1

                ' The connection is opened once, after the first command is built. The second and
                ' third inserts reuse it.
                myconnection.Open()

                'insert the first record
                cmd1.ExecuteNonQuery()

                'add the data for the second  record and up
                cmd2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                ' Each set is its own insert with no transaction around them. If a later insert
                ' fails, the rows already written stay.
                cmd2.Parameters.Add(New SqlCeParameter("user_name", System.Data.SqlDbType.NChar, 30))
                cmd2.Parameters.Add(New SqlCeParameter("date", System.Data.SqlDbType.DateTime))
                cmd2.Parameters.Add(New SqlCeParameter("exercise", System.Data.SqlDbType.NChar, 35))
                cmd2.Parameters.Add(New SqlCeParameter("set_number", System.Data.SqlDbType.Int))
                cmd2.Parameters.Add(New SqlCeParameter("weight", System.Data.SqlDbType.Int))
                cmd2.Parameters.Add(New SqlCeParameter("reps", System.Data.SqlDbType.Int))

                'set the values
                cmd2.Parameters("user_name").Value = user_name
                cmd2.Parameters("date").Value = workout_date
                cmd2.Parameters("exercise").Value = thisexercise
                cmd2.Parameters("set_number").Value = exSet2
                cmd2.Parameters("weight").Value = exWeight2
                cmd2.Parameters("reps").Value = exReps2

                'insert the 2nd record 
                cmd2.ExecuteNonQuery()

                'add the data for the 3rd record
                cmd3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                cmd3.Parameters.Add(New SqlCeParameter("user_name", System.Data.SqlDbType.NChar, 30))
                cmd3.Parameters.Add(New SqlCeParameter("date", System.Data.SqlDbType.DateTime))
                cmd3.Parameters.Add(New SqlCeParameter("exercise", System.Data.SqlDbType.NChar, 35))
                cmd3.Parameters.Add(New SqlCeParameter("set_number", System.Data.SqlDbType.Int))
                cmd3.Parameters.Add(New SqlCeParameter("weight", System.Data.SqlDbType.Int))
                cmd3.Parameters.Add(New SqlCeParameter("reps", System.Data.SqlDbType.Int))

                'set the values
                cmd3.Parameters("user_name").Value = user_name
                cmd3.Parameters("date").Value = workout_date
                cmd3.Parameters("exercise").Value = thisexercise
                cmd3.Parameters("set_number").Value = exSet3
                cmd3.Parameters("weight").Value = exWeight3
                cmd3.Parameters("reps").Value = exReps3

                'insert the 3rd record 
                cmd3.ExecuteNonQuery()

            Catch ex As SqlCeException
                MsgBox("Your " & thisexercise & " sets could not be saved. " & ex.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                savecounter = 0
                Exit Sub

            Finally

                ' Open may never have been reached, so close only what was opened.
                If myconnection.State = ConnectionState.Open Then
                    myconnection.Close()
                End If

            End Try

            msgboxanswer = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")


            ' Yes keeps the sheet open and empty for more sets.
            If msgboxanswer = MsgBoxResult.Yes Then 'reset the fields and let user enter more sets
                'clear and refocus for the textbox1 field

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

                ' Unchecking raises CheckStateChanged when the box was ticked. That handler clears
                ' the fields again and puts checkboxcounter back to 0, so the next tick autofills
                ' again. If the box was already unchecked, no event fires and the counter is
                ' already 0.
                CheckBox1.CheckState = CheckState.Unchecked

                TextBox1.Focus()

            End If  'reset the field and let user enter more sets

            ' No empties the sheet and hides it.
            If msgboxanswer = MsgBoxResult.No Then 'reset the fields and navigate to Home form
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

                ' Hide, not Close: the instance and its field values survive.
                Me.Hide() 'navigate_to Home form

            End If 'reset the fields and navigate to Home form


            ''save routine end

            savecounter = 0 ' reset the savecounter for the next save exercise button clicked
        End If

    End Sub 'save button

    ''' <summary>
    ''' Ticking loads the last session and unticking clears the sheet.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged

        ' The branch is chosen by the counter, not by CheckState. checkboxcounter is 0 while the
        ' box is clear and 1 while it is ticked, which holds only if the box starts unchecked and
        ' every change passes through here.
        If checkboxcounter = 0 Then
            Me.autofill()
            checkboxcounter = checkboxcounter + 1
        Else

            'clear all fields and set focus to textbox1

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

            checkboxcounter = 0 'reset the counter
        End If ' auto and clear everything

    End Sub ' AutoFill last session

    ''' <summary>
    ''' Fills the nine boxes from the three lines of the last save stored for this
    ''' exercise. Only the Text of each box is set; the textbox value fields keep what they held,
    ''' which is why save reads the text back. The database is opened without a Try, so an error here leaves this routine.
    ''' </summary>
    Public Sub autofill()

        'displays date and set data from last time exercise was
        'performed

        Dim counter1 As Integer = 1
        Dim cmd As SqlCeCommand
        Dim myconnection As SqlCeConnection
        Dim reader As SqlCeDataReader

        ' Must be the same string the save handler writes, or no rows match.
        thisexercise = "Cable Abductors"
        SET1 = 0
        WEIGHT1 = 0
        REPS1 = 0
        SET2 = 0
        WEIGHT2 = 0
        REPS2 = 0
        SET3 = 0
        WEIGHT3 = 0
        REPS3 = 0

        'first clear all fields
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""

        'populate the textboxes based on data fetched from
        'the database, but reset the auto fill flag before
        'exiting the routine

        myconnection = New System.Data.SqlServerCe.SqlCeConnection("Data Source=" & "\My Documents\pww_dbase.sdf")

        'open the connection
        myconnection.Open()

        Dim query As String

        ' Rows come newest date first, then newest row first within a date. There is no
        ' user_name filter, so every user's rows for this exercise are considered. The 0/0/0 rows
        ' saved for empty sets are read too.
        query = ("SELECT date,set_number,weight,reps FROM workout_ppc WHERE ")

        query += "(exercise = ?"

        query += ") " & " ORDER BY date DESC,exercise_id DESC"
        cmd = New SqlCeCommand(query, myconnection)
        ' Same type and length as the exercise parameter used when saving.
        cmd.Parameters.Add(New SqlCeParameter("exercise", System.Data.SqlDbType.NChar, 35))
        cmd.Parameters("exercise").Value = thisexercise

        reader = cmd.ExecuteReader()

        ' Only the first three rows of the newest date are used: the last save's lines 3, 2 and
        ' 1. A row of an earlier day ends the loop.
        Dim lastDate As Date
        While reader.Read()

            If counter1 > 1 AndAlso CDate(reader("date")) <> lastDate Then Exit While
            If counter1 = 3 Then
                ' The column values are converted implicitly to Integer.
                SET1 = reader("set_number")
                WEIGHT1 = reader("weight")
                REPS1 = reader("reps")
            ElseIf counter1 = 2 Then
                SET2 = reader("set_number")
                WEIGHT2 = reader("weight")
                REPS2 = reader("reps")
            ElseIf counter1 = 1 Then
                lastDate = CDate(reader("date"))
                SET3 = reader("set_number")
                WEIGHT3 = reader("weight")
                REPS3 = reader("reps")
            End If

            counter1 += 1

        End While

        'close the reader and connection
        reader.Close()
        myconnection.Close()

        'display error msg if no row was read
        If counter1 = 1 Then
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
        End If

        'perform the autofill loading the data we just retrieved
        'from the database into the textboxes
        TextBox1.Text = SET1
        ' A zero is shown as a blank. Since save writes 0 for an empty box, a box left empty comes
        ' back empty.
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

    End Sub 'AutoFill last session

End Class 'Cable_Abductors_Sheet
