''' <summary>
''' Turns taps on ten digit images into numbers in nine boxes that hold three lines of set number,
''' weight and reps. It saves those lines as three rows in a local SQL Server CE database file and
''' can reload the lines saved on the latest day. Digit, clear and next-field taps all act on
''' whichever box has focus, so a box must be focused first. The clear image, the focus events and
''' the digit taps share clrcounter to choose between clearing one box and clearing all nine. Saving
''' writes the three rows in one transaction, and CheckBox1 alternates, through checkboxcounter,
''' between reloading the last save and emptying the boxes.
''' </summary>
Public Class Bent_Over_Barbell_Rows_Sheet

    ''' <summary>
    ''' Integer copies of the nine boxes. The digit handlers refresh the copy of the box they
    ''' change, and every clear path sets the copy to 0. autofill changes only the text. The save
    ''' handler reads every box again with CInt, so the saved value comes from the text, not from
    ''' these copies.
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
    ''' Set to 1 only straight after the clear image emptied the focused box, and while it is 1 the
    ''' next clear tap empties all nine boxes. Any digit tap and any box gaining focus set it back
    ''' to 0, so a double tap clears everything only when nothing happened in between.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' Guards the save handler. It is set to 1 when a save starts and back to 0 when the save fails
    ''' or ends, and a save tap that finds it at 1 does nothing.
    ''' </summary>
    Dim savecounter As Integer = 0

    ''' <summary>
    ''' Values written into every row of a save. The save handler sets all three. autofill also sets
    ''' thisexercise, which is its query filter, and the save messages show it.
    ''' </summary>
    Dim user_name As String
    Dim workout_date As Date
    Dim thisexercise As String

    ' Local exercise variables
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
    ''' Chooses what the next CheckBox1 state change does: 0 runs autofill and 1 empties the boxes.
    ''' It follows the count of changes, not whether the box is ticked.
    ''' </summary>
    Dim checkboxcounter As Integer = 0

    ''' <summary>
    ''' InitializeComponent builds the form's controls, and every handler here expects the nine
    ''' boxes, the images and CheckBox1 to exist.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Shows a new WorkoutWizard form. An existing one held in frmWorkoutWizard is closed first, so
    ''' only the new instance stays referenced and shown.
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
    ''' Gives TextBox1 focus at load because every keypad handler writes only into the focused box.
    ''' With no box focused, digit taps change nothing.
    ''' </summary>
    Private Sub Bent_Over_Barbell_Rows_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Appends the digit 1 to the focused box and refreshes that box's integer copy. Each of the
    ''' nine If blocks tests one box, and none of them moves focus, so at most one box changes per
    ''' tap.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' A digit tap ends any clear double tap in progress, so the next clear tap empties only
        ' the focused box.
        clrcounter = 0
        If TextBox1.Focused = True Then
            ' This is string concatenation: an empty box becomes "1", and "12" becomes "121".
            TextBox1.Text = TextBox1.Text + "1"
            ' Comparing the text with a number converts the text to a number first. A result above
            ' 10000 starts the box over with the new digit alone. For example, "1000" plus 1 gives
            ' 10001, which is over the limit, so the box shows "1". A box holding text that is not
            ' a number makes this comparison throw.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If
            ' From keypad input the text is at most 10000 by this point, so CInt always fits it in
            ' an Integer.
            textbox1Value = CInt(Me.TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "1"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "1"
            End If
            textbox2Value = CInt(Me.TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "1"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "1"
            End If
            textbox3Value = CInt(Me.TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "1"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "1"
            End If
            textbox4bValue = CInt(Me.TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "1"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "1"
            End If
            textbox5Value = CInt(Me.TextBox5.Text)

        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "1"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "1"
            End If
            textbox6Value = CInt(Me.TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "1"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "1"
            End If
            textbox7bValue = CInt(Me.TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "1"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "1"
            End If
            textbox8Value = CInt(Me.TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "1"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "1"
            End If
            textbox9Value = CInt(Me.TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit 2, with the same steps as digit 1. A box holding "5000" becomes "50002", which is over
    ''' 10000, so it restarts as "2".
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "2"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "2"
            End If
            textbox1Value = CInt(Me.TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "2"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "2"
            End If
            textbox2Value = CInt(Me.TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "2"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "2"
            End If
            textbox3Value = CInt(Me.TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "2"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "2"
            End If
            textbox4bValue = CInt(Me.TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "2"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "2"
            End If
            textbox5Value = CInt(Me.TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "2"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "2"
            End If
            textbox6Value = CInt(Me.TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "2"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "2"
            End If
            textbox7bValue = CInt(Me.TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "2"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "2"
            End If
            textbox8Value = CInt(Me.TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "2"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "2"
            End If
            textbox9Value = CInt(Me.TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit 3, with the same steps as digit 1. "999" becomes "9993", which is under the limit, so
    ''' it is kept and its copy becomes 9993.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "3"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "3"
            End If
            textbox1Value = CInt(Me.TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "3"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "3"
            End If
            textbox2Value = CInt(Me.TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "3"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "3"
            End If
            textbox3Value = CInt(Me.TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "3"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "3"
            End If
            textbox4bValue = CInt(Me.TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "3"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "3"
            End If
            textbox5Value = CInt(Me.TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "3"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "3"
            End If
            textbox6Value = CInt(Me.TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "3"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "3"
            End If
            textbox7bValue = CInt(Me.TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "3"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "3"
            End If
            textbox8Value = CInt(Me.TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "3"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "3"
            End If
            textbox9Value = CInt(Me.TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit 4, with the same steps as digit 1. An empty box becomes "4" and its copy becomes 4.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "4"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "4"
            End If
            textbox1Value = CInt(Me.TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "4"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "4"
            End If
            textbox2Value = CInt(Me.TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "4"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "4"
            End If
            textbox3Value = CInt(Me.TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "4"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "4"
            End If
            textbox4bValue = CInt(Me.TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "4"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "4"
            End If
            textbox5Value = CInt(Me.TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "4"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "4"
            End If
            textbox6Value = CInt(Me.TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "4"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "4"
            End If
            textbox7bValue = CInt(Me.TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "4"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "4"
            End If
            textbox8Value = CInt(Me.TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "4"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "4"
            End If
            textbox9Value = CInt(Me.TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit 5, with the same steps as digit 1. "2000" becomes "20005", which is over 10000, so the
    ''' box restarts as "5".
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "5"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "5"
            End If
            textbox1Value = CInt(Me.TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "5"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "5"
            End If
            textbox2Value = CInt(Me.TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "5"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "5"
            End If
            textbox3Value = CInt(Me.TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "5"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "5"
            End If
            textbox4bValue = CInt(Me.TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "5"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "5"
            End If
            textbox5Value = CInt(Me.TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "5"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "5"
            End If
            textbox6Value = CInt(Me.TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "5"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "5"
            End If
            textbox7bValue = CInt(Me.TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "5"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "5"
            End If
            textbox8Value = CInt(Me.TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "5"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "5"
            End If
            textbox9Value = CInt(Me.TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit 6, with the same steps as digit 1. "1000" becomes "10006", which is over 10000, so the
    ''' box restarts as "6".
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "6"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "6"
            End If
            textbox1Value = CInt(Me.TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "6"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "6"
            End If
            textbox2Value = CInt(Me.TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "6"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "6"
            End If
            textbox3Value = CInt(Me.TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "6"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "6"
            End If
            textbox4bValue = CInt(Me.TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "6"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "6"
            End If
            textbox5Value = CInt(Me.TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "6"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "6"
            End If
            textbox6Value = CInt(Me.TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "6"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "6"
            End If
            textbox7bValue = CInt(Me.TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "6"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "6"
            End If
            textbox8Value = CInt(Me.TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "6"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "6"
            End If
            textbox9Value = CInt(Me.TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit 7, with the same steps as digit 1. A box showing "0" becomes "07". That converts to 7,
    ''' which is under the limit, so the box keeps the text "07" while its copy is 7.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "7"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "7"
            End If
            textbox1Value = CInt(Me.TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "7"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "7"
            End If
            textbox2Value = CInt(Me.TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "7"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "7"
            End If
            textbox3Value = CInt(Me.TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "7"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "7"
            End If
            textbox4bValue = CInt(Me.TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "7"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "7"
            End If
            textbox5Value = CInt(Me.TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "7"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "7"
            End If
            textbox6Value = CInt(Me.TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "7"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "7"
            End If
            textbox7bValue = CInt(Me.TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "7"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "7"
            End If
            textbox8Value = CInt(Me.TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "7"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "7"
            End If
            textbox9Value = CInt(Me.TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit 8, with the same steps as digit 1. "100" becomes "1008", which is kept, and its copy
    ''' becomes 1008.
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "8"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "8"
            End If
            textbox1Value = CInt(Me.TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "8"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "8"
            End If
            textbox2Value = CInt(Me.TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "8"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "8"
            End If
            textbox3Value = CInt(Me.TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "8"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "8"
            End If
            textbox4bValue = CInt(Me.TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "8"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "8"
            End If
            textbox5Value = CInt(Me.TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "8"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "8"
            End If
            textbox6Value = CInt(Me.TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "8"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "8"
            End If
            textbox7bValue = CInt(Me.TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "8"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "8"
            End If
            textbox8Value = CInt(Me.TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "8"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "8"
            End If
            textbox9Value = CInt(Me.TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit 9, with the same steps as digit 1. "9999" becomes "99999", which is over 10000, so the
    ''' box restarts as "9".
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "9"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "9"
            End If
            textbox1Value = CInt(Me.TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "9"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "9"
            End If
            textbox2Value = CInt(Me.TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "9"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "9"
            End If
            textbox3Value = CInt(Me.TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "9"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "9"
            End If
            textbox4bValue = CInt(Me.TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "9"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "9"
            End If
            textbox5Value = CInt(Me.TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "9"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "9"
            End If
            textbox6Value = CInt(Me.TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "9"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "9"
            End If
            textbox7bValue = CInt(Me.TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "9"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "9"
            End If
            textbox8Value = CInt(Me.TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "9"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "9"
            End If
            textbox9Value = CInt(Me.TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit 0, with the same steps as digit 1. "1000" becomes "10000", which equals the limit but
    ''' is not above it, so it is kept. A further 0 gives "100000", which restarts the box as "0".
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "0"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "0"
            End If
            textbox1Value = CInt(Me.TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "0"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "0"
            End If
            textbox2Value = CInt(Me.TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "0"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "0"
            End If
            textbox3Value = CInt(Me.TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "0"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "0"
            End If
            textbox4bValue = CInt(Me.TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "0"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "0"
            End If
            textbox5Value = CInt(Me.TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "0"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "0"
            End If
            textbox6Value = CInt(Me.TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "0"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "0"
            End If
            textbox7bValue = CInt(Me.TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "0"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "0"
            End If
            textbox8Value = CInt(Me.TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "0"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "0"
            End If
            textbox9Value = CInt(Me.TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Clear image. A first tap empties only the focused box and sets clrcounter to 1. A second
    ''' tap, with no digit tap or focus change in between, empties all nine boxes and moves focus to
    ''' TextBox1.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click


        ' This runs before the single-box checks below, so on a second tap every box is cleared
        ' first.
        If clrcounter = 1 Then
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
            ' When TextBox1 then has focus, the TextBox1 check below still runs and sets
            ' clrcounter back to 1, so a further tap clears all nine boxes again.
            Me.TextBox1.Focus()
        End If
        ' Single-box clear: it empties the focused box, zeroes its copy and arms the double tap.
        ' With no box focused and clrcounter at 0, the tap changes nothing.
        If (TextBox1.Focused = True) Then
            Me.TextBox1.Text = ""
            textbox1Value = 0
            clrcounter = 1
        End If
        If (TextBox2.Focused = True) Then
            Me.TextBox2.Text = ""
            textbox2Value = 0
            clrcounter = 1
        End If
        If TextBox3.Focused = True Then
            Me.TextBox3.Text = ""
            textbox3Value = 0
            clrcounter = 1
        End If
        If TextBox4b.Focused = True Then
            Me.TextBox4b.Text = ""
            textbox4bValue = 0
            clrcounter = 1
        End If
        If (TextBox5.Focused = True) Then
            Me.TextBox5.Text = ""
            textbox5Value = 0
            clrcounter = 1
        End If
        If TextBox6.Focused = True Then
            Me.TextBox6.Text = ""
            textbox6Value = 0
            clrcounter = 1
        End If
        If (TextBox7b.Focused = True) Then
            Me.TextBox7b.Text = ""
            textbox7bValue = 0
            clrcounter = 1
        End If
        If (TextBox8.Focused = True) Then
            Me.TextBox8.Text = ""
            textbox8Value = 0
            clrcounter = 1
        End If
        If TextBox9.Focused = True Then
            Me.TextBox9.Text = ""
            textbox9Value = 0
            clrcounter = 1
        End If


    End Sub
    ''' <summary>
    ''' The focus handlers of all nine boxes reset clrcounter. After moving to another box, the next
    ''' clear tap therefore empties only that box instead of all nine.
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
    ''' Next-field image. It moves focus one box forward in the order 1, 2, 3, 4b, 5, 6, 7b, 8, 9,
    ''' and from TextBox9 back to TextBox1.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' Stops the checks after the first move. Without it, focusing TextBox2 from TextBox1 would
        ' make the TextBox2 check true as well, and focus would run on through every box back to
        ' TextBox1.
        Dim counter As Integer = 0
        If (TextBox1.Focused = True) And (counter = 0) Then
            Me.TextBox2.Focus()
            counter = 1
        End If
        If (TextBox2.Focused = True) And (counter = 0) Then
            Me.TextBox3.Focus()
            counter = 1
        End If
        If (TextBox3.Focused = True) And (counter = 0) Then
            Me.TextBox4b.Focus()
            counter = 1
        End If
        If (TextBox4b.Focused = True) And (counter = 0) Then
            Me.TextBox5.Focus()
            counter = 1
        End If
        If (TextBox5.Focused = True) And (counter = 0) Then
            Me.TextBox6.Focus()
            counter = 1
        End If
        If (TextBox6.Focused = True) And (counter = 0) Then
            Me.TextBox7b.Focus()
            counter = 1
        End If
        If (TextBox7b.Focused = True) And (counter = 0) Then
            Me.TextBox8.Focus()
            counter = 1
        End If
        If (TextBox8.Focused = True) And (counter = 0) Then
            Me.TextBox9.Focus()
            counter = 1
        End If
        ' Wraps to the first box. With no box focused, no check matches and focus stays where it
        ' is.
        If (TextBox9.Focused = True) And (counter = 0) Then
            Me.TextBox1.Focus()
            counter = 1
        End If
    End Sub

    ''' <summary>
    ''' Save image. It fills blank boxes with 0 and copies the nine values into three lines. It then
    ''' inserts one row per line, dated today, in one transaction. Finally it asks whether more sets
    ''' follow and clears the boxes on either answer.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        Dim buttonpushed As MsgBoxResult
        ' A tap made while a save is under way is ignored here. The flag is reset on a failed save
        ' and at the end.
        If (savecounter = 0) Then
            savecounter = 1
            ' A blank box is saved as 0, so a blank line still becomes a row with 0 in every
            ' number column. Assigning the Integer 0 to Text stores the text "0".
            If (TextBox1.Text = "") Then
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
            ' Reads every box again, so values placed by autofill, which leaves the copies alone,
            ' are saved as shown. A box whose text is not a whole number makes CInt throw here,
            ' before any database work.
            textbox1Value = CInt(Me.TextBox1.Text)
            textbox2Value = CInt(Me.TextBox2.Text)
            textbox3Value = CInt(Me.TextBox3.Text)
            textbox4bValue = CInt(Me.TextBox4b.Text)
            textbox5Value = CInt(Me.TextBox5.Text)
            textbox6Value = CInt(Me.TextBox6.Text)
            textbox7bValue = CInt(Me.TextBox7b.Text)
            textbox8Value = CInt(Me.TextBox8.Text)
            textbox9Value = CInt(Me.TextBox9.Text)

            ' Boxes map in threes: 1, 2 and 3 are the first line, 4b, 5 and 6 the second, and 7b,
            ' 8 and 9 the third.
            exSet1 = Me.textbox1Value     ' in set_number
            exWeight1 = Me.textbox2Value  ' in weight
            exReps1 = Me.textbox3Value    ' in reps

            exSet2 = Me.textbox4bValue     ' in set_number
            exWeight2 = Me.textbox5Value  ' in weight
            exReps2 = Me.textbox6Value    ' in reps

            exSet3 = Me.textbox7bValue     ' in set_number
            exWeight3 = Me.textbox8Value  ' in weight
            exReps3 = Me.textbox9Value    ' in reps

            exSet1 = Me.textbox1Value     ' in set_number
            exWeight1 = Me.textbox2Value  ' in weight
            exReps1 = Me.textbox3Value    ' in reps


            exSet2 = Me.textbox4bValue     ' in set_number
            exWeight2 = Me.textbox5Value  ' in weight
            exReps2 = Me.textbox6Value    ' in reps

            exSet3 = Me.textbox7bValue     ' in set_number
            exWeight3 = Me.textbox8Value  ' in weight
            exReps3 = Me.textbox9Value    ' in reps

            ' Date.Today carries no time of day. Every save made on the same day therefore gets
            ' the same date value, and the recall query tells those saves apart by exercise_id.
            workout_date = Date.Today
            Dim dbParametersdate As Date = workout_date
            ' Every row is stored under this fixed name, and autofill does not filter by it.
            user_name = "xxx"
            ' This must match the text autofill queries by, or saved rows would not be found when
            ' reloading.
            thisexercise = "Bent-Over Barbell Rows"
            ' Declared outside the Try so the Catch and Finally blocks can reach them. tx stays
            ' Nothing until BeginTransaction returns.
            Dim cn As System.Data.SqlServerCe.SqlCeConnection = Nothing
            Dim tx As System.Data.SqlServerCe.SqlCeTransaction = Nothing
            Try

                ' Each save opens and closes its own connection to this file.
                cn = New System.Data.SqlServerCe.SqlCeConnection(("Data Source =\My Documents\pww_dbase.sdf"))

                ' All three commands are created from cn before the transaction starts, so each
                ' can be tied to it below.
                Dim sqlCommand1 As System.Data.SqlServerCe.SqlCeCommand = cn.CreateCommand()
                Dim sqlCommand2 As System.Data.SqlServerCe.SqlCeCommand = cn.CreateCommand()
                Dim sqlCommand3 As System.Data.SqlServerCe.SqlCeCommand = cn.CreateCommand()


                ' The six ? markers are filled by position, in the order the parameters are added.
                ' The Add calls must therefore keep the column order user_name, date, exercise,
                ' set_number, weight, reps. The names serve only to set the values below.
                sqlCommand1.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                ' user_name and exercise go as fixed-length NChar of 30 and 35, and autofill binds
                ' its exercise filter with the same type and size.
                sqlCommand1.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("user_name", SqlDbType.NChar, 30))
                sqlCommand1.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", SqlDbType.DateTime))
                sqlCommand1.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", SqlDbType.NChar, 35))
                sqlCommand1.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("set_number", SqlDbType.Int))
                sqlCommand1.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("weight", SqlDbType.Int))
                sqlCommand1.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("reps", SqlDbType.Int))
                sqlCommand1.Parameters("user_name").Value = user_name
                sqlCommand1.Parameters("date").Value = workout_date
                sqlCommand1.Parameters("exercise").Value = thisexercise
                sqlCommand1.Parameters("set_number").Value = exSet1
                sqlCommand1.Parameters("weight").Value = exWeight1
                sqlCommand1.Parameters("reps").Value = exReps1
                ' The connection opens only after the first command is built. The transaction must
                ' start on the open connection before any command runs.
                cn.Open()
                tx = cn.BeginTransaction()
                ' All three commands are tied to tx before the first one runs. The second and
                ' third get their text and parameters later but still run inside the transaction.
                sqlCommand1.Transaction = tx
                sqlCommand2.Transaction = tx
                sqlCommand3.Transaction = tx
                ' The three inserts run in one transaction. If a later insert throws, the
                ' rows already inserted are rolled back.
                sqlCommand1.ExecuteNonQuery()

                sqlCommand2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                sqlCommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("user_name", SqlDbType.NChar, 30))
                sqlCommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", SqlDbType.DateTime))
                sqlCommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", SqlDbType.NChar, 35))
                sqlCommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("set_number", SqlDbType.Int))
                sqlCommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("weight", SqlDbType.Int))
                sqlCommand2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("reps", SqlDbType.Int))
                sqlCommand2.Parameters("user_name").Value = user_name
                sqlCommand2.Parameters("date").Value = workout_date
                sqlCommand2.Parameters("exercise").Value = thisexercise
                sqlCommand2.Parameters("set_number").Value = exSet2
                sqlCommand2.Parameters("weight").Value = exWeight2
                sqlCommand2.Parameters("reps").Value = exReps2

                sqlCommand2.ExecuteNonQuery()

                sqlCommand3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                sqlCommand3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("user_name", SqlDbType.NChar, 30))
                sqlCommand3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("date", SqlDbType.DateTime))
                sqlCommand3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", SqlDbType.NChar, 35))
                sqlCommand3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("set_number", SqlDbType.Int))
                sqlCommand3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("weight", SqlDbType.Int))
                sqlCommand3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("reps", SqlDbType.Int))
                sqlCommand3.Parameters("user_name").Value = user_name
                sqlCommand3.Parameters("date").Value = workout_date
                sqlCommand3.Parameters("exercise").Value = thisexercise
                sqlCommand3.Parameters("set_number").Value = exSet3
                sqlCommand3.Parameters("weight").Value = exWeight3
                sqlCommand3.Parameters("reps").Value = exReps3
                sqlCommand3.ExecuteNonQuery()
                ' Reached only after the third insert returns. Until this call, the three rows
                ' belong to the open transaction.
                tx.Commit()

            Catch ex As System.Data.SqlServerCe.SqlCeException
                ' tx is Nothing when the failure came before BeginTransaction returned, such as a
                ' failed Open, so there is nothing to roll back.
                If Not tx Is Nothing Then
                    tx.Rollback()
                End If
                ' The message joins the exercise name with the database's own error text.
                MsgBox("Your " & thisexercise & " sets could not be saved. " & ex.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                ' Re-arms the save image so the user can try again with the same values, which the
                ' boxes still hold. Exit Sub skips the success prompt, but the Finally block still
                ' runs first.
                savecounter = 0
                Exit Sub
            Finally
                ' Closes the connection on success and on a caught failure alike. The state check
                ' skips Close when the connection never opened.
                If cn.State = ConnectionState.Open Then
                    cn.Close()
                End If
            End Try
            ' Yes keeps the sheet open for more lines and No hides it. Both answers clear the nine
            ' boxes and their copies first.
            buttonpushed = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")
            If (buttonpushed = MsgBoxResult.Yes) Then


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
                ' Unticking raises CheckBox1_CheckStateChanged only if the box was ticked. With
                ' checkboxcounter at 1, that handler clears the boxes again, moves focus to
                ' TextBox1 and sets the counter back to 0, so the next tick reloads again.
                Me.CheckBox1.CheckState = CheckState.Unchecked
                ' Focus returns to TextBox1 so the keypad can enter the next lines straight away.
                Me.TextBox1.Focus()
            End If

            If (buttonpushed = MsgBoxResult.No) Then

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
                ' Hides rather than closes, so this form instance and its fields, including
                ' checkboxcounter, remain for when it is shown again.
                Me.Hide()
            End If
            ' Reached after either answer, which re-arms the save image.
            savecounter = 0
        End If
    End Sub

    ''' <summary>
    ''' Alternates on every state change: the first change reloads the last save, the next empties
    ''' the boxes, and so on.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        ' The choice rests on checkboxcounter alone, not on CheckState. For example, a tick finds
        ' the counter at 0, so autofill runs and the counter becomes 1. An untick then finds 1,
        ' clears the boxes and sets the counter back to 0.
        If (checkboxcounter = 0) Then
            autofill()
            ' Set only after autofill returns. If autofill throws, the counter stays 0 and the
            ' next change tries to reload again.
            checkboxcounter = checkboxcounter + 1
        Else

            ' Clears the texts and copies and returns focus to TextBox1, without touching the
            ' database.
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
    ''' Slots for the three lines of the last save that autofill reads. autofill sets them to 0
    ''' first, so a slot with no row read stays 0.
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
    ''' Fills the nine boxes with the three lines of the last save for this exercise. A value of
    ''' 0 is shown as a blank box.
    ''' </summary>
    Public Sub autofill()
        ' Opens its own connection and reads this exercise's rows newest first. It keeps the first
        ' three rows of the newest date in slots 3, 2 and 1, then writes the slots into the boxes.
        ' Only box texts change, not textbox1Value and the other copies.
        Dim cmd As System.Data.SqlServerCe.SqlCeCommand
        Dim local_connection As System.Data.SqlServerCe.SqlCeConnection
        Dim ReadeR As System.Data.SqlServerCe.SqlCeDataReader
        Dim sql As String
        Dim count As Integer
        ' Row counter: 1 fills the third slots, 2 the second, 3 the first.
        count = 1
        ' Set here too, so the filter matches the name the save handler writes even when nothing
        ' has been saved in this session.
        thisexercise = "Bent-Over Barbell Rows"
        SET1 = 0
        WEIGHT1 = 0
        REPS1 = 0
        SET2 = 0
        WEIGHT2 = 0
        REPS2 = 0
        SET3 = 0
        WEIGHT3 = 0
        REPS3 = 0
        'CLEAR FIELDS
        Me.TextBox1.Text = ""
        Me.TextBox2.Text = ""
        Me.TextBox3.Text = ""
        Me.TextBox4b.Text = ""
        Me.TextBox5.Text = ""
        Me.TextBox6.Text = ""
        Me.TextBox7b.Text = ""
        Me.TextBox8.Text = ""
        Me.TextBox9.Text = ""
        ' This is the same file the save handler writes to. autofill opens it separately and
        ' closes it after reading.
        Dim connstr As String = "Data Source=\My Documents\pww_dbase.sdf"
        local_connection = New System.Data.SqlServerCe.SqlCeConnection(connstr)
        ' A failure from here on is not caught in this method, and by then the boxes have already
        ' been emptied above.
        local_connection.Open()

        ' Sorting by date descending and then by exercise_id descending puts the latest day
        ' first and the last save's rows first. If two saves of sets 1, 2 and 3 happened on the
        ' same day, the order is 3, 2, 1 of the second save, then 3, 2, 1 of the first, so the
        ' three slots get the second save. The 0/0/0 rows saved for blank sets are read too.
        sql = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        sql = sql + "(exercise = ?"
        sql = sql + ") "
        sql = sql + " ORDER BY date DESC,exercise_id DESC"


        ' The exercise text goes in as a bound parameter, separate from the SQL text.
        cmd = New System.Data.SqlServerCe.SqlCeCommand(sql, local_connection)
        cmd.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("exercise", SqlDbType.NChar, 35))
        cmd.Parameters("exercise").Value = thisexercise
        ' The reader stays open on local_connection until the loop ends, and both are closed right
        ' after it.
        ReadeR = cmd.ExecuteReader()
        ' Holds the date of the first row read. It keeps its default until then, which is why the
        ' loop compares it only once count is above 1.
        Dim lastDate As Date

        While (ReadeR.Read() = True)
            ' Only the first three rows of the latest date are used. Later rows of that date are
            ' still read and skipped, and a row of an earlier date ends the loop.
            If (count > 1 AndAlso CDate(ReadeR("date")) <> lastDate) Then Exit While
            ' count starts at 1, so the first row fills the third line's slots. With rows in the
            ' order above, that row is the newest save's last insert. For example, a save of (1,
            ' 100, 10), (2, 110, 8) and a blank third line is read as (0, 0, 0), then (2, 110, 8),
            ' then (1, 100, 10). That gives SET3 0, SET2 2 and SET1 1.
            If (count = 3) Then
                SET1 = ReadeR("set_number")
                WEIGHT1 = ReadeR("weight")
                REPS1 = ReadeR("reps")
            ElseIf (count = 2) Then
                SET2 = ReadeR("set_number")
                WEIGHT2 = ReadeR("weight")
                REPS2 = ReadeR("reps")
            ElseIf (count = 1) Then
                ' Only the first row sets lastDate, and later rows are compared against it.
                lastDate = CDate(ReadeR("date"))
                SET3 = ReadeR("set_number")
                WEIGHT3 = ReadeR("weight")
                REPS3 = ReadeR("reps")
            End If
            ' Counts every row the loop takes in, kept or skipped, so after the loop count is 1
            ' only when nothing was read.
            count = count + 1
        End While
        ReadeR.Close()
        local_connection.Close()
        ' The message shows only when no row was read.
        If (count = 1) Then
            ' A newest save made entirely of blank lines still counts as rows read, so the boxes
            ' end up blank without this message.
            MsgBox("Sorry, There are no entries to display for this exercise.", 0, "Workout Wizard")

        End If
        ' Assigning an Integer to Text stores its digits, and comparing that text with 0 converts
        ' it back to a number, which is how a 0 slot becomes a blank box. In the example above,
        ' boxes 7b, 8 and 9 end up blank, while the first two lines show 1, 100, 10 and 2, 110, 8.
        Me.TextBox1.Text = SET1
        If (TextBox1.Text = 0) Then
            Me.TextBox1.Text = ""
        End If
        Me.TextBox2.Text = WEIGHT1
        If (TextBox2.Text = 0) Then
            Me.TextBox2.Text = ""
        End If
        Me.TextBox3.Text = REPS1
        If (TextBox3.Text = 0) Then
            Me.TextBox3.Text = ""
        End If
        Me.TextBox4b.Text = SET2
        If (TextBox4b.Text = 0) Then
            Me.TextBox4b.Text = ""
        End If
        Me.TextBox5.Text = WEIGHT2
        If (TextBox5.Text = 0) Then
            Me.TextBox5.Text = ""
        End If
        Me.TextBox6.Text = REPS2
        If (TextBox6.Text = 0) Then
            Me.TextBox6.Text = ""
        End If
        Me.TextBox7b.Text = SET3
        If (TextBox7b.Text = 0) Then
            Me.TextBox7b.Text = ""
        End If
        Me.TextBox8.Text = WEIGHT3
        If (TextBox8.Text = 0) Then
            Me.TextBox8.Text = ""
        End If
        Me.TextBox9.Text = REPS3
        If (TextBox9.Text = 0) Then
            Me.TextBox9.Text = ""
        End If

    End Sub

End Class
