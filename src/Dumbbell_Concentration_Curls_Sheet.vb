' CLASS:  Dumbbell_Concentration_Curls_Sheet
''' <summary>
''' Logbook sheet for one exercise. The nine text boxes form a three-by-three grid: each row is one
''' set, and the columns are set number, weight and reps. All entry goes through the on-screen
''' keypad: PictureBox1 to PictureBox10 are digits, PictureBox11 moves to the next box, PictureBox12
''' clears and PictureBox13 saves.
''' </summary>
Public Class Dumbbell_Concentration_Curls_Sheet

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ' BEGIN KEYPAD CODE

    ' MAIN entry point

    Public Shared Sub Main()
        ' Runs the message loop with this sheet as the main form, so closing it ends the loop.
        Application.Run(New Dumbbell_Concentration_Curls_Sheet)

    End Sub
    ''' <summary>
    ''' Integer mirrors of the nine boxes, in grid order. The keypad sets them, and they are cleared
    ''' together with the boxes.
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
    ''' Holds 0 or 1. A value of 1 means the last clear click emptied one box, so the next clear
    ''' click empties all. Digit keys and any box gaining focus reset it to 0.
    ''' </summary>
    Dim clrcounter As Integer = 0
    Dim savecounter As Integer = 0
    Dim user_name As String
    Dim workout_date As DateTime
    Dim thisexercise As String

    ''' <summary>
    ''' Values for the three inserts, one group per set, copied from the grid at save time.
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
    ''' 0 means the next check-state change fills the grid from the database; 1 means it clears the
    ''' grid.
    ''' </summary>
    Dim checkboxcounter As Integer = 0
    ''' <summary>
    ''' The three lines of the last save, as autofill reads them. autofill sets them to 0 first, so
    ''' a call that reads fewer rows leaves 0 in the unread slots.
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
    ''' Any WorkoutWizard already held in frmWorkoutWizard is closed before a new one is made, so
    ''' only the newest instance stays open. This sheet stays open behind it.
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
    ''' Focus starts in the first set-number box so the first keypad digit has a target. A digit
    ''' pressed while no box is focused is dropped.
    ''' </summary>
    Private Sub Dumbbell_Concentration_Curls_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Digits 1 to 9 are PictureBox1 to PictureBox9, and 0 is PictureBox10. A PictureBox cannot
    ''' take focus, so clicking one leaves focus on the text box being filled, and the digit goes to
    ''' whichever box reports Focused. The checks are separate Ifs, but only one box can be focused,
    ''' so only one branch runs. Every digit key resets clrcounter, so clear must be pressed twice
    ''' in a row to clear all boxes.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        clrcounter = 0 'resets counter (clears text)
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "1" 'appends a 1
            ' Text > 10000 is a numeric comparison, because Visual Basic converts the string for
            ' it. The box text must therefore be empty or numeric before a digit is appended.
            ' Worked numbers: "1000" plus "1" gives "10001", which is over 10000, so the box
            ' restarts at the digit just pressed. "1000" plus "0" gives "10000", which is kept.
            ' Any other fifth digit also restarts the box.
            If TextBox1.Text > 10000 Then       'if >10,000, replaces text with a 1
                TextBox1.Text = "1"             'for aesthetic reasons only
            End If

            ' This mirror does not decide what is stored, because saving reads the box text again.
            ' A leading zero drops out here: "0" then "5" shows "05" and holds 5.
            textbox1Value = TextBox1.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "1" 'appends a 1
            If TextBox2.Text > 10000 Then       'if >10,000, replaces text with a 1
                TextBox2.Text = "1"             'for aesthetic reasons only
            End If
            textbox2Value = TextBox2.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "1" 'appends a 1
            If TextBox3.Text > 10000 Then       'if >10,000, replaces text with a 1
                TextBox3.Text = "1"             'for aesthetic reasons only
            End If
            textbox3Value = TextBox3.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "1" 'appends a 1
            If TextBox4b.Text > 10000 Then       'if >10,000, replaces text with a 1
                TextBox4b.Text = "1"             'for aesthetic reasons only
            End If
            textbox4bValue = TextBox4b.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "1" 'appends a 1
            If TextBox5.Text > 10000 Then       'if >10,000, replaces text with a 1
                TextBox5.Text = "1"             'for aesthetic reasons only
            End If
            textbox5Value = TextBox5.Text   'assigns value to numeric variable so can use in expressions
        End If


        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "1" 'appends a 1
            If TextBox6.Text > 10000 Then       'if >10,000, replaces text with a 1
                TextBox6.Text = "1"             'for aesthetic reasons only
            End If
            textbox6Value = TextBox6.Text   'assigns value to numeric variable so can use in expressions

        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "1" 'appends a 1
            If TextBox7b.Text > 10000 Then       'if >10,000, replaces text with a 1
                TextBox7b.Text = "1"             'for aesthetic reasons only
            End If
            textbox7bValue = TextBox7b.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "1" 'appends a 1
            If TextBox8.Text > 10000 Then       'if >10,000, replaces text with a 1
                TextBox8.Text = "1"             'for aesthetic reasons only
            End If
            textbox8Value = TextBox8.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "1" 'appends a 1
            If TextBox9.Text > 10000 Then       'if >10,000, replaces text with a 1
                TextBox9.Text = "1"             'for aesthetic reasons only
            End If
            textbox9Value = TextBox9.Text   'assigns value to numeric variable so can use in expressions
        End If
    End Sub

    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "2" 'appends a 2
            If TextBox1.Text > 10000 Then       'if >10,000, replaces text with a 2
                TextBox1.Text = "2"             'for aesthetic reasons only
            End If
            textbox1Value = TextBox1.Text   'assigns value to numeric variable so can use in expressions

        End If

        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "2" 'appends a 2
            If TextBox2.Text > 10000 Then       'if >10,000, replaces text with a 2
                TextBox2.Text = "2"             'for aesthetic reasons only
            End If
            textbox2Value = TextBox2.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "2" 'appends a 2
            If TextBox3.Text > 10000 Then       'if >10,000, replaces text with a 2
                TextBox3.Text = "2"             'for aesthetic reasons only
            End If
            textbox3Value = TextBox3.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "2" 'appends a 2
            If TextBox4b.Text > 10000 Then       'if >10,000, replaces text with a 2
                TextBox4b.Text = "2"             'for aesthetic reasons only
            End If
            textbox4bValue = TextBox4b.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "2" 'appends a 2
            If TextBox5.Text > 10000 Then       'if >10,000, replaces text with a 2
                TextBox5.Text = "2"             'for aesthetic reasons only
            End If
            textbox5Value = TextBox5.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "2" 'appends a 2
            If TextBox6.Text > 10000 Then       'if >10,000, replaces text with a 2
                TextBox6.Text = "2"             'for aesthetic reasons only
            End If
            textbox6Value = TextBox6.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "2" 'appends a 2
            If TextBox7b.Text > 10000 Then       'if >10,000, replaces text with a 2
                TextBox7b.Text = "2"             'for aesthetic reasons only
            End If
            textbox7bValue = TextBox7b.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "2" 'appends a 2
            If TextBox8.Text > 10000 Then       'if >10,000, replaces text with a 2
                TextBox8.Text = "2"             'for aesthetic reasons only
            End If
            textbox8Value = TextBox8.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "2" 'appends a 2
            If TextBox9.Text > 10000 Then       'if >10,000, replaces text with a 2
                TextBox9.Text = "2"             'for aesthetic reasons only
            End If
            textbox9Value = TextBox9.Text   'assigns value to numeric variable so can use in expressions
        End If
    End Sub


    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "3" 'appends a 3
            If TextBox1.Text > 10000 Then       'if >10,000, replaces text with a 3
                TextBox1.Text = "3"             'for aesthetic reasons only
            End If
            textbox1Value = TextBox1.Text   'assigns value to numeric variable so can use in expressions

        End If

        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "3" 'appends a 3
            If TextBox2.Text > 10000 Then       'if >10,000, replaces text with a 3
                TextBox2.Text = "3"             'for aesthetic reasons only
            End If
            textbox2Value = TextBox2.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "3" 'appends a 3
            If TextBox3.Text > 10000 Then       'if >10,000, replaces text with a 3
                TextBox3.Text = "3"             'for aesthetic reasons only
            End If
            textbox3Value = TextBox3.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "3" 'appends a 3
            If TextBox4b.Text > 10000 Then       'if >10,000, replaces text with a 3
                TextBox4b.Text = "3"             'for aesthetic reasons only
            End If
            textbox4bValue = TextBox4b.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "3" 'appends a 3
            If TextBox5.Text > 10000 Then       'if >10,000, replaces text with a 3
                TextBox5.Text = "3"             'for aesthetic reasons only
            End If
            textbox5Value = TextBox5.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "3" 'appends a 3
            If TextBox6.Text > 10000 Then       'if >10,000, replaces text with a 3
                TextBox6.Text = "3"             'for aesthetic reasons only
            End If
            textbox6Value = TextBox6.Text   'assigns value to numeric variable so can use in expressions
        End If


        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "3" 'appends a 3
            If TextBox7b.Text > 10000 Then       'if >10,000, replaces text with a 3
                TextBox7b.Text = "3"             'for aesthetic reasons only
            End If
            textbox7bValue = TextBox7b.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "3" 'appends a 3
            If TextBox8.Text > 10000 Then       'if >10,000, replaces text with a 3
                TextBox8.Text = "3"             'for aesthetic reasons only
            End If
            textbox8Value = TextBox8.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "3" 'appends a 3
            If TextBox9.Text > 10000 Then       'if >10,000, replaces text with a 3
                TextBox9.Text = "3"             'for aesthetic reasons only
            End If
            textbox9Value = TextBox9.Text   'assigns value to numeric variable so can use in expressions
        End If
    End Sub

    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "4" 'appends a 4
            If TextBox1.Text > 10000 Then       'if >10,000, replaces text with a 4
                TextBox1.Text = "4"             'for aesthetic reasons only
            End If
            textbox1Value = TextBox1.Text   'assigns value to numeric variable so can use in expressions

        End If

        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "4" 'appends a 4
            If TextBox2.Text > 10000 Then       'if >10,000, replaces text with a 4
                TextBox2.Text = "4"             'for aesthetic reasons only
            End If
            textbox2Value = TextBox2.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "4" 'appends a 4
            If TextBox3.Text > 10000 Then       'if >10,000, replaces text with a 4
                TextBox3.Text = "4"             'for aesthetic reasons only
            End If
            textbox3Value = TextBox3.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "4" 'appends a 4
            If TextBox4b.Text > 10000 Then       'if >10,000, replaces text with a 4
                TextBox4b.Text = "4"             'for aesthetic reasons only
            End If
            textbox4bValue = TextBox4b.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "4" 'appends a 4
            If TextBox5.Text > 10000 Then       'if >10,000, replaces text with a 4
                TextBox5.Text = "4"             'for aesthetic reasons only
            End If
            textbox5Value = TextBox5.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "4" 'appends a 4
            If TextBox6.Text > 10000 Then       'if >10,000, replaces text with a 4
                TextBox6.Text = "4"             'for aesthetic reasons only
            End If
            textbox6Value = TextBox6.Text   'assigns value to numeric variable so can use in expressions
        End If


        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "4" 'appends a 4
            If TextBox7b.Text > 10000 Then       'if >10,000, replaces text with a 4
                TextBox7b.Text = "4"             'for aesthetic reasons only
            End If
            textbox7bValue = TextBox7b.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "4" 'appends a 4
            If TextBox8.Text > 10000 Then       'if >10,000, replaces text with a 4
                TextBox8.Text = "4"             'for aesthetic reasons only
            End If
            textbox8Value = TextBox8.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "4" 'appends a 4
            If TextBox9.Text > 10000 Then       'if >10,000, replaces text with a 4
                TextBox9.Text = "4"             'for aesthetic reasons only
            End If
            textbox9Value = TextBox9.Text   'assigns value to numeric variable so can use in expressions
        End If
    End Sub


    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "5" 'appends a 5
            If TextBox1.Text > 10000 Then       'if >10,000, replaces text with a 5
                TextBox1.Text = "5"             'for aesthetic reasons only
            End If
            textbox1Value = TextBox1.Text   'assigns value to numeric variable so can use in expressions

        End If

        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "5" 'appends a 5
            If TextBox2.Text > 10000 Then       'if >10,000, replaces text with a 5
                TextBox2.Text = "5"             'for aesthetic reasons only
            End If
            textbox2Value = TextBox2.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "5" 'appends a 5
            If TextBox3.Text > 10000 Then       'if >10,000, replaces text with a 5
                TextBox3.Text = "5"             'for aesthetic reasons only
            End If
            textbox3Value = TextBox3.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "5" 'appends a 5
            If TextBox4b.Text > 10000 Then       'if >10,000, replaces text with a 5
                TextBox4b.Text = "5"             'for aesthetic reasons only
            End If
            textbox4bValue = TextBox4b.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "5" 'appends a 5
            If TextBox5.Text > 10000 Then       'if >10,000, replaces text with a 5
                TextBox5.Text = "5"             'for aesthetic reasons only
            End If
            textbox5Value = TextBox5.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "5" 'appends a 5
            If TextBox6.Text > 10000 Then       'if >10,000, replaces text with a 5
                TextBox6.Text = "5"             'for aesthetic reasons only
            End If
            textbox6Value = TextBox6.Text   'assigns value to numeric variable so can use in expressions
        End If


        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "5" 'appends a 5
            If TextBox7b.Text > 10000 Then       'if >10,000, replaces text with a 5
                TextBox7b.Text = "5"             'for aesthetic reasons only
            End If
            textbox7bValue = TextBox7b.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "5" 'appends a 5
            If TextBox8.Text > 10000 Then       'if >10,000, replaces text with a 5
                TextBox8.Text = "5"             'for aesthetic reasons only
            End If
            textbox8Value = TextBox8.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "5" 'appends a 5
            If TextBox9.Text > 10000 Then       'if >10,000, replaces text with a 5
                TextBox9.Text = "5"             'for aesthetic reasons only
            End If
            textbox9Value = TextBox9.Text   'assigns value to numeric variable so can use in expressions
        End If
    End Sub

    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "6" 'appends a 6
            If TextBox1.Text > 10000 Then       'if >10,000, replaces text with a 6
                TextBox1.Text = "6"             'for aesthetic reasons only
            End If
            textbox1Value = TextBox1.Text   'assigns value to numeric variable so can use in expressions

        End If

        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "6" 'appends a 6
            If TextBox2.Text > 10000 Then       'if >10,000, replaces text with a 6
                TextBox2.Text = "6"             'for aesthetic reasons only
            End If
            textbox2Value = TextBox2.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "6" 'appends a 6
            If TextBox3.Text > 10000 Then       'if >10,000, replaces text with a 6
                TextBox3.Text = "6"             'for aesthetic reasons only
            End If
            textbox3Value = TextBox3.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "6" 'appends a 6
            If TextBox4b.Text > 10000 Then       'if >10,000, replaces text with a 6
                TextBox4b.Text = "6"             'for aesthetic reasons only
            End If
            textbox4bValue = TextBox4b.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "6" 'appends a 6
            If TextBox5.Text > 10000 Then       'if >10,000, replaces text with a 6
                TextBox5.Text = "6"             'for aesthetic reasons only
            End If
            textbox5Value = TextBox5.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "6" 'appends a 6
            If TextBox6.Text > 10000 Then       'if >10,000, replaces text with a 6
                TextBox6.Text = "6"             'for aesthetic reasons only
            End If
            textbox6Value = TextBox6.Text   'assigns value to numeric variable so can use in expressions
        End If


        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "6" 'appends a 6
            If TextBox7b.Text > 10000 Then       'if >10,000, replaces text with a 6
                TextBox7b.Text = "6"             'for aesthetic reasons only
            End If
            textbox7bValue = TextBox7b.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "6" 'appends a 6
            If TextBox8.Text > 10000 Then       'if >10,000, replaces text with a 6
                TextBox8.Text = "6"             'for aesthetic reasons only
            End If
            textbox8Value = TextBox8.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "6" 'appends a 6
            If TextBox9.Text > 10000 Then       'if >10,000, replaces text with a 6
                TextBox9.Text = "6"             'for aesthetic reasons only
            End If
            textbox9Value = TextBox9.Text   'assigns value to numeric variable so can use in expressions
        End If
    End Sub


    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "7" 'appends a 7
            If TextBox1.Text > 10000 Then       'if >10,000, replaces text with a 7
                TextBox1.Text = "7"             'for aesthetic reasons only
            End If
            textbox1Value = TextBox1.Text   'assigns value to numeric variable so can use in expressions

        End If

        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "7" 'appends a 7
            If TextBox2.Text > 10000 Then       'if >10,000, replaces text with a 7
                TextBox2.Text = "7"             'for aesthetic reasons only
            End If
            textbox2Value = TextBox2.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "7" 'appends a 7
            If TextBox3.Text > 10000 Then       'if >10,000, replaces text with a 7
                TextBox3.Text = "7"             'for aesthetic reasons only
            End If
            textbox3Value = TextBox3.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "7" 'appends a 7
            If TextBox4b.Text > 10000 Then       'if >10,000, replaces text with a 7
                TextBox4b.Text = "7"             'for aesthetic reasons only
            End If
            textbox4bValue = TextBox4b.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "7" 'appends a 7
            If TextBox5.Text > 10000 Then       'if >10,000, replaces text with a 7
                TextBox5.Text = "7"             'for aesthetic reasons only
            End If
            textbox5Value = TextBox5.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "7" 'appends a 7
            If TextBox6.Text > 10000 Then       'if >10,000, replaces text with a 7
                TextBox6.Text = "7"             'for aesthetic reasons only
            End If
            textbox6Value = TextBox6.Text   'assigns value to numeric variable so can use in expressions
        End If


        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "7" 'appends a 7
            If TextBox7b.Text > 10000 Then       'if >10,000, replaces text with a 7
                TextBox7b.Text = "7"             'for aesthetic reasons only
            End If
            textbox7bValue = TextBox7b.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "7" 'appends a 7
            If TextBox8.Text > 10000 Then       'if >10,000, replaces text with a 7
                TextBox8.Text = "7"             'for aesthetic reasons only
            End If
            textbox8Value = TextBox8.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "7" 'appends a 7
            If TextBox9.Text > 10000 Then       'if >10,000, replaces text with a 7
                TextBox9.Text = "7"             'for aesthetic reasons only
            End If
            textbox9Value = TextBox9.Text   'assigns value to numeric variable so can use in expressions
        End If
    End Sub


    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "8" 'appends a 8
            If TextBox1.Text > 10000 Then       'if >10,000, replaces text with a 8
                TextBox1.Text = "8"             'for aesthetic reasons only
            End If
            textbox1Value = TextBox1.Text   'assigns value to numeric variable so can use in expressions

        End If

        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "8" 'appends a 8
            If TextBox2.Text > 10000 Then       'if >10,000, replaces text with a 8
                TextBox2.Text = "8"             'for aesthetic reasons only
            End If
            textbox2Value = TextBox2.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "8" 'appends a 8
            If TextBox3.Text > 10000 Then       'if >10,000, replaces text with a 8
                TextBox3.Text = "8"             'for aesthetic reasons only
            End If
            textbox3Value = TextBox3.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "8" 'appends a 8
            If TextBox4b.Text > 10000 Then       'if >10,000, replaces text with a 8
                TextBox4b.Text = "8"             'for aesthetic reasons only
            End If
            textbox4bValue = TextBox4b.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "8" 'appends a 8
            If TextBox5.Text > 10000 Then       'if >10,000, replaces text with a 8
                TextBox5.Text = "8"             'for aesthetic reasons only
            End If
            textbox5Value = TextBox5.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "8" 'appends a 8
            If TextBox6.Text > 10000 Then       'if >10,000, replaces text with a 8
                TextBox6.Text = "8"             'for aesthetic reasons only
            End If
            textbox6Value = TextBox6.Text   'assigns value to numeric variable so can use in expressions
        End If


        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "8" 'appends a 8
            If TextBox7b.Text > 10000 Then       'if >10,000, replaces text with a 8
                TextBox7b.Text = "8"             'for aesthetic reasons only
            End If
            textbox7bValue = TextBox7b.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "8" 'appends a 8
            If TextBox8.Text > 10000 Then       'if >10,000, replaces text with a 8
                TextBox8.Text = "8"             'for aesthetic reasons only
            End If
            textbox8Value = TextBox8.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "8" 'appends a 8
            If TextBox9.Text > 10000 Then       'if >10,000, replaces text with a 8
                TextBox9.Text = "8"             'for aesthetic reasons only
            End If
            textbox9Value = TextBox9.Text   'assigns value to numeric variable so can use in expressions
        End If

    End Sub

    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "9" 'appends a 9
            If TextBox1.Text > 10000 Then       'if >10,000, replaces text with a 9
                TextBox1.Text = "9"             'for aesthetic reasons only
            End If
            textbox1Value = TextBox1.Text   'assigns value to numeric variable so can use in expressions

        End If

        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "9" 'appends a 9
            If TextBox2.Text > 10000 Then       'if >10,000, replaces text with a 9
                TextBox2.Text = "9"             'for aesthetic reasons only
            End If
            textbox2Value = TextBox2.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "9" 'appends a 9
            If TextBox3.Text > 10000 Then       'if >10,000, replaces text with a 9
                TextBox3.Text = "9"             'for aesthetic reasons only
            End If
            textbox3Value = TextBox3.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "9" 'appends a 9
            If TextBox4b.Text > 10000 Then       'if >10,000, replaces text with a 9
                TextBox4b.Text = "9"             'for aesthetic reasons only
            End If
            textbox4bValue = TextBox4b.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "9" 'appends a 9
            If TextBox5.Text > 10000 Then       'if >10,000, replaces text with a 9
                TextBox5.Text = "9"             'for aesthetic reasons only
            End If
            textbox5Value = TextBox5.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "9" 'appends a 9
            If TextBox6.Text > 10000 Then       'if >10,000, replaces text with a 9
                TextBox6.Text = "9"             'for aesthetic reasons only
            End If
            textbox6Value = TextBox6.Text   'assigns value to numeric variable so can use in expressions
        End If


        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "9" 'appends a 9
            If TextBox7b.Text > 10000 Then       'if >10,000, replaces text with a 9
                TextBox7b.Text = "9"             'for aesthetic reasons only
            End If
            textbox7bValue = TextBox7b.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "9" 'appends a 9
            If TextBox8.Text > 10000 Then       'if >10,000, replaces text with a 9
                TextBox8.Text = "9"             'for aesthetic reasons only
            End If
            textbox8Value = TextBox8.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "9" 'appends a 9
            If TextBox9.Text > 10000 Then       'if >10,000, replaces text with a 9
                TextBox9.Text = "9"             'for aesthetic reasons only
            End If
            textbox9Value = TextBox9.Text   'assigns value to numeric variable so can use in expressions
        End If
    End Sub


    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "0" 'appends a 0
            If TextBox1.Text > 10000 Then       'if >10,000, replaces text with a 0
                TextBox1.Text = "0"             'for aesthetic reasons only
            End If
            textbox1Value = TextBox1.Text   'assigns value to numeric variable so can use in expressions

        End If

        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "0" 'appends a 0
            If TextBox2.Text > 10000 Then       'if >10,000, replaces text with a 0
                TextBox2.Text = "0"             'for aesthetic reasons only
            End If
            textbox2Value = TextBox2.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "0" 'appends a 0
            If TextBox3.Text > 10000 Then       'if >10,000, replaces text with a 0
                TextBox3.Text = "0"             'for aesthetic reasons only
            End If
            textbox3Value = TextBox3.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "0" 'appends a 0
            If TextBox4b.Text > 10000 Then       'if >10,000, replaces text with a 0
                TextBox4b.Text = "0"             'for aesthetic reasons only
            End If
            textbox4bValue = TextBox4b.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "0" 'appends a 0
            If TextBox5.Text > 10000 Then       'if >10,000, replaces text with a 0
                TextBox5.Text = "0"             'for aesthetic reasons only
            End If
            textbox5Value = TextBox5.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "0" 'appends a 0
            If TextBox6.Text > 10000 Then       'if >10,000, replaces text with a 0
                TextBox6.Text = "0"             'for aesthetic reasons only
            End If
            textbox6Value = TextBox6.Text   'assigns value to numeric variable so can use in expressions
        End If


        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "0" 'appends a 0
            If TextBox7b.Text > 10000 Then       'if >10,000, replaces text with a 0
                TextBox7b.Text = "0"             'for aesthetic reasons only
            End If
            textbox7bValue = TextBox7b.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "0" 'appends a 0
            If TextBox8.Text > 10000 Then       'if >10,000, replaces text with a 0
                TextBox8.Text = "0"             'for aesthetic reasons only
            End If
            textbox8Value = TextBox8.Text   'assigns value to numeric variable so can use in expressions
        End If

        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "0" 'appends a 0
            If TextBox9.Text > 10000 Then       'if >10,000, replaces text with a 0
                TextBox9.Text = "0"             'for aesthetic reasons only
            End If
            textbox9Value = TextBox9.Text   'assigns value to numeric variable so can use in expressions
        End If
    End Sub


    'BEGIN CLEAR CODE

    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        ' Clearing everything takes two clicks in a row. The first click empties only the focused
        ' box (below) and sets clrcounter to 1. A second click, with no digit key or focus change
        ' in between, finds 1 here and empties all nine boxes. This block runs before the per-box
        ' checks and moves focus to TextBox1, so the TextBox1 check below also runs in the same
        ' click and sets clrcounter to 1 again.
        If clrcounter = 1 Then    ' clears out ALL text boxes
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
            TextBox1.Focus()
        End If

        ' Only one box can be focused, so at most one of these checks runs. The exception is
        ' TextBox1 right after a clear-all above.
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


    'BEGIN FOCUS EVENT CODE

    Private Sub TextBox1_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        ' A box gaining focus restarts the two-click clear, so a single clear click after a focus
        ' change empties only that box.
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

    ' Jumps to the next text box after SAVE button is clicked
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' The jump flag stops focus from running on. After TextBox1.Focus(), the next check sees
        ' TextBox2 as focused and would move focus again, so without the flag one click would walk
        ' focus through every box. With it, each click moves exactly one box, in the order 1, 2,
        ' 3, 4b, 5, 6, 7b, 8, 9, and wraps from 9 back to 1.
        Dim jump As Integer = 0
        If TextBox1.Focused And jump = 0 Then
            TextBox2.Focus()
            jump = 1
        End If

        If TextBox2.Focused And jump = 0 Then
            TextBox3.Focus()
            jump = 1
        End If

        If TextBox3.Focused And jump = 0 Then
            TextBox4b.Focus()
            jump = 1
        End If

        If TextBox4b.Focused And jump = 0 Then
            TextBox5.Focus()
            jump = 1
        End If

        If TextBox5.Focused And jump = 0 Then
            TextBox6.Focus()
            jump = 1
        End If

        If TextBox6.Focused And jump = 0 Then
            TextBox7b.Focus()
            jump = 1
        End If

        If TextBox7b.Focused And jump = 0 Then
            TextBox8.Focus()
            jump = 1
        End If

        If TextBox8.Focused And jump = 0 Then
            TextBox9.Focus()
            jump = 1
        End If

        If TextBox9.Focused And jump = 0 Then
            TextBox1.Focus()
            jump = 1
        End If

    End Sub

    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        ' savecounter is 1 only while this handler runs, including while the message box below is
        ' open, and returns to 0 at the end. A save click that arrives during that time is
        ' ignored.
        If savecounter = 0 Then    'prevents the messagebox from showing up TWICE after each save

            savecounter = 1         'this event handler only works if this counter is 1

            'this code sets blanks to zero

            If TextBox1.Text = "" Then
                ' Blank boxes become "0" because converting an empty string to Integer below would
                ' fail. The Integer 0 is converted to the text "0". A blank therefore saves as 0
                ' and shows as blank again after autofill.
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

            ' All nine values are re-read from the box text rather than taken from the keypad
            ' mirrors. Autofill and the blanks-to-zero step above change the text without updating
            ' these fields.
            textbox1Value = TextBox1.Text
            textbox2Value = TextBox2.Text
            textbox3Value = TextBox3.Text
            textbox4bValue = TextBox4b.Text
            textbox5Value = TextBox5.Text
            textbox6Value = TextBox6.Text
            textbox7bValue = TextBox7b.Text
            textbox8Value = TextBox8.Text
            textbox9Value = TextBox9.Text


            ' Each grid row is one set. Boxes 1, 2, 3 give set number, weight and reps for the
            ' first row, 4b, 5, 6 for the second, and 7b, 8, 9 for the third, matching the Set,
            ' Weight and Reps headings.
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
            ' Date.Today has no time part, so every save on the same day stores the same date
            ' value. Autofill therefore separates earlier and later saves from one day by row
            ' order.
            workout_date = Date.Today

            Dim Answer As MsgBoxResult
            user_name = "xxx"
            ' This text must match the one autofill queries with exactly, or the saved rows are
            ' never found. It is 28 characters, within the 35 given for the exercise parameter.
            thisexercise = "Dumbbell Concentration Curls"

            Dim objConnection As System.Data.SqlServerCe.SqlCeConnection = Nothing
            objConnection = Nothing

            ' The database path must name the same file that autofill reads. One row is inserted
            ' per set, three rows per save, in the order set 1, 2, 3.
            Try
                'adds record to dbase table called workouts

                objConnection = _
                    New System.Data.SqlServerCe.SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
                ' Each command has its own parameter collection, so the same six parameters are
                ' added to all three. The commands share one connection.
                Dim objCommand As System.Data.SqlServerCe.SqlCeCommand = objConnection.CreateCommand
                Dim objCommand2 As System.Data.SqlServerCe.SqlCeCommand = objConnection.CreateCommand
                Dim objCommand3 As System.Data.SqlServerCe.SqlCeCommand = objConnection.CreateCommand


                ' The ? markers are bound by position, so parameters must be added in the same
                ' order as the column list: user_name, date, exercise, set_number, weight, reps.
                ' The parameter names are used only to set the values below.
                objCommand.CommandText = _
                    "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " + _
                    "Values (?,?,?,?,?,?)"
                objCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("user_name", SqlDbType.NChar, 30))
                objCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", SqlDbType.DateTime))
                objCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", SqlDbType.NChar, 35))
                objCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("set_number", SqlDbType.Int))
                objCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("weight", SqlDbType.Int))
                objCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("reps", SqlDbType.Int))


                objCommand.Parameters("user_name").Value = user_name
                objCommand.Parameters("date").Value = workout_date
                objCommand.Parameters("exercise").Value = thisexercise
                objCommand.Parameters("set_number").Value = exSet1
                objCommand.Parameters("weight").Value = exWeight1
                objCommand.Parameters("reps").Value = exReps1

                ' The connection is opened here, once, and stays open for the second and third
                ' inserts.
                objConnection.Open()     'this statement opens the db connection
                objCommand.ExecuteNonQuery()  'this statement runs the command syntax

                objCommand2.CommandText = _
                    "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " + _
                    "Values (?,?,?,?,?,?)"
                objCommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("user_name", SqlDbType.NChar, 30))
                objCommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", SqlDbType.DateTime))
                objCommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", SqlDbType.NChar, 35))
                objCommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("set_number", SqlDbType.Int))
                objCommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("weight", SqlDbType.Int))
                objCommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("reps", SqlDbType.Int))


                objCommand2.Parameters("user_name").Value = user_name
                objCommand2.Parameters("date").Value = workout_date
                objCommand2.Parameters("exercise").Value = thisexercise
                objCommand2.Parameters("set_number").Value = exSet2
                objCommand2.Parameters("weight").Value = exWeight2
                objCommand2.Parameters("reps").Value = exReps2

                objCommand2.ExecuteNonQuery()  'this statement runs the command syntax

                objCommand3.CommandText = _
                    "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " + _
                    "Values (?,?,?,?,?,?)"
                objCommand3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("user_name", SqlDbType.NChar, 30))
                objCommand3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", SqlDbType.DateTime))
                objCommand3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", SqlDbType.NChar, 35))
                objCommand3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("set_number", SqlDbType.Int))
                objCommand3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("weight", SqlDbType.Int))
                objCommand3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("reps", SqlDbType.Int))


                objCommand3.Parameters("user_name").Value = user_name
                objCommand3.Parameters("date").Value = workout_date
                objCommand3.Parameters("exercise").Value = thisexercise
                objCommand3.Parameters("set_number").Value = exSet3
                objCommand3.Parameters("weight").Value = exWeight3
                objCommand3.Parameters("reps").Value = exReps3

                objCommand3.ExecuteNonQuery()  'this statement runs the command syntax

            Catch ex As System.Data.SqlServerCe.SqlCeException
                MsgBox("Your " + thisexercise + " sets could not be saved. " + ex.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                savecounter = 0
                Exit Sub
            Finally
                ' Closing is skipped when the connection never reached the Open state.
                If objConnection.State = ConnectionState.Open Then
                    objConnection.Close()
                End If
            End Try
            ' Both answers clear all nine boxes and their mirrors. Yes keeps the sheet up with
            ' focus on TextBox1 for the next round. No hides the sheet without closing it, so the
            ' same instance and its field values are kept.
            Answer = MsgBox _
            ("Your " + thisexercise + " sets have been saved. Will you be adding more sets for this exercise?", _
            MsgBoxStyle.YesNo, "Workout Wizard")

            If Answer = MsgBoxResult.Yes Then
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

                ' CheckStateChanged is raised only when the state actually changes. If the box was
                ' checked, checkboxcounter is 1, so the handler takes its clearing branch and sets
                ' the counter back to 0, keeping counter and check box in step. If the box was
                ' already unchecked, no event fires.
                CheckBox1.CheckState = CheckState.Unchecked 'unchecks the checkbox (needed to allow future autofills


                TextBox1.Focus()
            End If
            If Answer = MsgBoxResult.No Then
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

                CheckBox1.CheckState = CheckState.Unchecked  'unchecks the checkbox (needed to allow future autofills

                Me.Hide()
            End If

            savecounter = 0 'sets counter back to zero
        End If                  ' ends if statement for savecounter
    End Sub

    Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        ' The counter picks the branch, not the check state. It alternates 0, 1, 0 with each state
        ' change, so it matches the check box only while every change passes through this handler.
        ' At 0 the grid is filled from the database. At 1 the grid is cleared and focus returns to
        ' TextBox1.
        If checkboxcounter = 0 Then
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

            TextBox1.Focus()
            checkboxcounter = 0

        End If
    End Sub

    ''' <summary>
    ''' Fills the grid from the three lines of the last save stored for this exercise. Rows
    ''' after the third are read and ignored.
    ''' </summary>
    Public Sub autofill()
        Dim count As Integer = 1
        ' Set here as well as in the save handler, because autofill can run before any save in
        ' this session.
        thisexercise = "Dumbbell Concentration Curls" 'value gets set here
        SET1 = 0
        WEIGHT1 = 0
        REPS1 = 0
        SET2 = 0
        WEIGHT2 = 0
        REPS2 = 0
        SET3 = 0
        WEIGHT3 = 0
        REPS3 = 0

        ' The textboxNValue mirrors are left unchanged here. The save handler reads the box text
        ' again, so they need not match.
        Me.TextBox1.Text = ""     'clears out the text boxes
        Me.TextBox2.Text = ""
        Me.TextBox3.Text = ""
        Me.TextBox4b.Text = ""
        Me.TextBox5.Text = ""
        Me.TextBox6.Text = ""
        Me.TextBox7b.Text = ""
        Me.TextBox8.Text = ""
        Me.TextBox9.Text = ""


        Dim cmd As System.Data.SqlServerCe.SqlCeCommand
        Dim conn As System.Data.SqlServerCe.SqlCeConnection
        Dim mydr As System.Data.SqlServerCe.SqlCeDataReader

        conn = New System.Data.SqlServerCe.SqlCeConnection _
                   ("Data Source=\My Documents\pww_dbase.sdf")
        conn.Open()

        Dim SqlExpr As String = _
         "SELECT date,set_number,weight,reps " + _
         "FROM workout_ppc WHERE "
        SqlExpr += "(exercise = ?"
        ' Within one day, exercise_id DESC puts the rows of the last save first, its third line
        ' first. The 0, 0, 0 rows saved for blank sets are read too, so they come back blank. The
        ' query does not filter on user_name.
        SqlExpr += ") " + " ORDER BY date DESC,exercise_id DESC"

        cmd = New System.Data.SqlServerCe.SqlCeCommand(SqlExpr, conn)
        ' NVarChar 35 matches the length given for the exercise when it is saved.
        cmd.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", SqlDbType.NVarChar, 35))
        cmd.Parameters("exercise").Value = thisexercise
        mydr = cmd.ExecuteReader
        Dim lastDate As Date

        While (mydr.Read())

            ' A row of an older date ends the loop.
            If count > 1 AndAlso CDate(mydr("date")) <> lastDate Then Exit While
            If count = 3 Then
                SET1 = CInt(mydr("set_number")) 'CInt is short for Convert Integer
                WEIGHT1 = CInt(mydr("weight"))
                REPS1 = CInt(mydr("reps"))
            ElseIf count = 2 Then
                SET2 = CInt(mydr("set_number"))
                WEIGHT2 = CInt(mydr("weight"))
                REPS2 = CInt(mydr("reps"))
            ElseIf count = 1 Then
                lastDate = CDate(mydr("date"))
                SET3 = CInt(mydr("set_number"))
                WEIGHT3 = CInt(mydr("weight"))
                REPS3 = CInt(mydr("reps"))
            End If
            count = count + 1
        End While


        mydr.Close()
        conn.Close()

        ' No row read counts as no entries.
        If count = 1 Then
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
        End If


        ' Assigning the Integer gives its text, and Text = 0 compares it as a number. Any stored
        ' 0, including a blank that was saved as 0, therefore shows as an empty box.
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
