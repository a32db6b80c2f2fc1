''' <summary>
''' Runs a form for recording squat sets. Nine text boxes hold three lines of set number, weight and
''' reps, and picture boxes act as an on-screen keypad for filling them. Ten keys append a digit to
''' whichever box has focus, one moves focus to the next box, one clears, and one writes the three
''' lines as rows of the workout_ppc table in a SQL Server Compact file. Ticking the check box calls
''' autofill, which reads the newest saved lines back into the boxes, and unticking clears them. The
''' flags clrcounter, savecounter and checkboxcounter carry state between handlers.
''' </summary>
Public Class Squats_Sheet

    Public Sub New()
        ' InitializeComponent creates the text boxes, picture boxes and check box that every
        ' handler below reads, so nothing may touch them before it returns.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Entry point that runs the message loop on a new instance of this form, so the sheet can be
    ''' started on its own.
    ''' </summary>
    Shared Sub Main()
        Application.Run(New Squats_Sheet)
    End Sub

    ''' <summary>
    ''' Either 0 or 1. A value of 1 means the last clear-key press cleared just the focused box, so
    ''' the next clear press clears all nine. Digit keys and every GotFocus handler set it back to
    ''' 0, which cancels that pending clear-all.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' Guard flag for the save key, set and reset inside PictureBox13_Clicked.
    ''' </summary>
    Dim savecounter As Integer = 0
    ''' <summary>
    ''' Integer mirrors of the nine boxes. Digit keys update the focused box's mirror, and the clear
    ''' paths set mirrors to 0. The save handler rereads every mirror from the box text before using
    ''' it, so a mirror left stale, as after autofill, does not reach the database.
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
    ''' Row values shared by every line of one save: the save handler sets all three just before
    ''' inserting, and autofill also sets thisexercise for its query.
    ''' </summary>
    Dim user_name As String
    Dim workout_date As DateTime
    Dim thisexercise As String

    Dim exSet1 As Integer                               'Saving to the database
    Dim exWeight1 As Integer
    Dim exReps1 As Integer
    Dim exSet2 As Integer
    Dim exWeight2 As Integer
    Dim exReps2 As Integer
    Dim exSet3 As Integer
    Dim exWeight3 As Integer
    Dim exReps3 As Integer

    ''' <summary>
    ''' Opens the wizard form through the shared formTracker slot, closing any instance already
    ''' stored there first, so one wizard is left in the slot after each click.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If (formTracker.frmWorkoutWizard Is Nothing) Then
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub

    Private Sub Squats_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Gives the first box focus at load, because the keypad handlers only write into a box
        ' that reports Focused.
        TextBox1.Focus()
    End Sub
    ''' <summary>
    ''' Digit-1 key. It checks the nine boxes in turn and acts on the one that reports Focused; if
    ''' none does, the press changes nothing but clrcounter. Resetting clrcounter first means a
    ''' clear press after typing clears only one box again.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            ' The digit is appended as text, so an empty box becomes "1" and "12" becomes "121".
            TextBox1.Text = TextBox1.Text & "1"
            ' The String-to-number comparison converts the text to a number. If the appended digit
            ' pushes the value past 10000, the box restarts with just this digit: "1001" becomes
            ' "10011", which is over 10000, so the box shows "1". A box therefore holds at most
            ' 10000.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If
            ' The mirror is updated after the range check, so it matches the digits left in the
            ' box.
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "1"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "1"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "1"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "1"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "1"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "1"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "1"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "1"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "1"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "1"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "1"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "1"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "1"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "1"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "1"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "1"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit-2 key, with the same steps as the digit-1 key. For example, "5000" becomes "50002",
    ''' which is over 10000, so the box resets to "2".
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0
        ' Boxes are tested in order from TextBox1 to TextBox9. Only the focused one passes, so at
        ' most one box changes per press.
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "2"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "2"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "2"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "2"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "2"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "2"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "2"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "2"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "2"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "2"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "2"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "2"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "2"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "2"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "2"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "2"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "2"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "2"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit-3 key, with the same append, range check and mirror update as the digit-1 key, writing
    ''' "3".
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "3"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "3"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "3"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "3"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "3"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "3"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "3"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "3"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "3"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "3"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "3"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "3"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "3"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "3"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "3"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "3"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "3"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "3"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit-4 key, with the same steps as the digit-1 key. "999" becomes "9994", which is under
    ''' 10000, so it stays.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "4"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "4"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "4"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "4"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "4"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "4"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "4"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "4"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "4"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "4"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "4"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "4"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "4"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "4"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "4"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "4"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "4"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "4"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit-5 key, with the same steps as the digit-1 key, writing "5".
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "5"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "5"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "5"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "5"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "5"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "5"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "5"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "5"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "5"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "5"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "5"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "5"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "5"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "5"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "5"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "5"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "5"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "5"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit-6 key, with the same steps as the digit-1 key, writing "6".
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "6"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "6"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "6"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "6"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "6"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "6"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "6"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "6"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "6"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "6"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "6"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "6"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "6"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "6"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "6"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "6"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "6"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "6"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit-7 key, with the same steps as the digit-1 key, writing "7".
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "7"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "7"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "7"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "7"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "7"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "7"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "7"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "7"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "7"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "7"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "7"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "7"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "7"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "7"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "7"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "7"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "7"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "7"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit-8 key, with the same steps as the digit-1 key, writing "8".
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "8"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "8"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "8"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "8"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "8"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "8"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "8"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "8"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "8"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "8"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "8"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "8"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "8"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "8"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "8"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "8"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "8"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "8"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit-9 key, with the same steps as the digit-1 key, writing "9".
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "9"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "9"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "9"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "9"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "9"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "9"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "9"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "9"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "9"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "9"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "9"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "9"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "9"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "9"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "9"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "9"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "9"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "9"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Digit-0 key, with the same steps as the digit-1 key. "1000" becomes "10000", which is not
    ''' over 10000, so it stays; "10000" becomes "100000" and resets to "0". In an empty box a 0
    ''' stays as a leading zero: "0" then "05" shows that text, while CInt gives the mirror 5.
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "0"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "0"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text & "0"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "0"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If
        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text & "0"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "0"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text & "0"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "0"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If
        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text & "0"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "0"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If
        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text & "0"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "0"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text & "0"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "0"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If
        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text & "0"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "0"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If
        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text & "0"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "0"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Clear key, a two-press action. The first press clears the focused box and sets clrcounter to
    ''' 1. A second press, with no digit key or focus change in between, takes the branch below,
    ''' clears all nine boxes and moves focus to TextBox1.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        ' clrcounter can only be 1 here if the previous press on this key cleared a box and
        ' nothing has reset it since.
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
            ' Moving focus raises TextBox1's GotFocus handler, which sets clrcounter to 0 if the
            ' focus actually changed.
            TextBox1.Focus()
        End If

        ' After a clear-all, TextBox1 is normally the focused box, so this branch also runs and
        ' leaves clrcounter at 1. Another press then clears all nine again.
        If TextBox1.Focused = True Then
            TextBox1.Text = ""
            textbox1Value = 0
            clrcounter = 1
        End If

        ' As for TextBox1: clear the focused box, zero its mirror and arm the clear-all for the
        ' next press.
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

        ' The last box follows the same rule. If no box is focused, clrcounter keeps whatever
        ' value the first branch left.
        If TextBox9.Focused = True Then
            TextBox9.Text = ""
            textbox9Value = 0
            clrcounter = 1
        End If

    End Sub

    ''' <summary>
    ''' The nine GotFocus handlers all set clrcounter to 0. Moving to another box, by touch or by
    ''' the next-field key, therefore cancels a pending clear-all, so a clear press in the new box
    ''' clears only that box.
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
    ''' Next-field key. It moves focus from the focused box to the next one in the order 1, 2, 3,
    ''' 4b, 5, 6, 7b, 8, 9 and wraps from TextBox9 back to TextBox1.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' fp stops the chain after one move. Without it, focusing TextBox2 would make the next
        ' test see TextBox2 focused and advance again, and one press would run through every box.
        Dim fp As Integer = 0
        If TextBox1.Focused = True And fp = 0 Then
            TextBox2.Focus()
            fp = 1
        End If

        If TextBox2.Focused = True And fp = 0 Then
            TextBox3.Focus()
            fp = 1
        End If

        If TextBox3.Focused = True And fp = 0 Then
            TextBox4b.Focus()
            fp = 1
        End If

        If TextBox4b.Focused = True And fp = 0 Then
            TextBox5.Focus()
            fp = 1
        End If

        If TextBox5.Focused = True And fp = 0 Then
            TextBox6.Focus()
            fp = 1
        End If

        If TextBox6.Focused = True And fp = 0 Then
            TextBox7b.Focus()
            fp = 1
        End If

        If TextBox7b.Focused = True And fp = 0 Then
            TextBox8.Focus()
            fp = 1
        End If

        If TextBox8.Focused = True And fp = 0 Then
            TextBox9.Focus()
            fp = 1
        End If

        ' Wraps to the first box. Since fp is already 1 when any earlier branch ran, this fires
        ' only when TextBox9 was the starting box.
        If TextBox9.Focused = True And fp = 0 Then
            TextBox1.Focus()
            fp = 1
        End If
    End Sub

    ''' <summary>
    ''' Save key. It turns the nine boxes into three rows, inserts them, then asks whether more sets
    ''' follow and clears the sheet either way.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click

        ' savecounter is 1 from the reading of the boxes to the end of this block and goes back
        ' to 0 there, so a save that starts while another is still running does nothing.
        If savecounter = 0 Then

            ' An empty box is given the text "0" so the CInt calls below have a number to convert;
            ' a blank line is stored as zeros.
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

            ' The mirrors are rebuilt from the box text, not trusted from the keypad handlers, so
            ' values placed by autofill or edited directly are what get saved.
            textbox1Value = CInt(TextBox1.Text)
            textbox2Value = CInt(TextBox2.Text)
            textbox3Value = CInt(TextBox3.Text)
            textbox4bValue = CInt(TextBox4b.Text)
            textbox5Value = CInt(TextBox5.Text)
            textbox6Value = CInt(TextBox6.Text)
            textbox7bValue = CInt(TextBox7b.Text)
            textbox8Value = CInt(TextBox8.Text)
            textbox9Value = CInt(TextBox9.Text)
            savecounter = 1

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

            ' Date.Today carries no time of day, so every save made on one day shares one date
            ' value; autofill's date grouping depends on that.
            workout_date = Date.Today
            user_name = "xxx"
            thisexercise = "Squats"

            Dim con2 As SqlServerCe.SqlCeConnection
            ' con2 starts as Nothing so the Finally block can refer to it on every path out of the
            ' Try.
            con2 = Nothing

            Try
                Dim insert_cmd1 As SqlServerCe.SqlCeCommand
                Dim insert_cmd2 As SqlServerCe.SqlCeCommand
                Dim insert_cmd3 As SqlServerCe.SqlCeCommand
                ' Opens the database file at a fixed device path. The connection is created here
                ' but not opened until the first command is ready.
                con2 = New SqlServerCe.SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")

                ' Three commands from one connection, one per line of the sheet, each filled and
                ' run in turn.
                insert_cmd1 = con2.CreateCommand
                insert_cmd2 = con2.CreateCommand
                insert_cmd3 = con2.CreateCommand

                Dim rowsaffected As Integer

                ' SET01 Input
                insert_cmd1.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"

                ' user_name is bound as a fixed-length NChar of 30 and exercise as NChar of 35,
                ' both matching the sizes autofill uses for its exercise filter.
                insert_cmd1.Parameters.Add( _
                New SqlServerCe.SqlCeParameter("user_name", SqlDbType.NChar, 30))

                insert_cmd1.Parameters.Add( _
                 New SqlServerCe.SqlCeParameter("date", SqlDbType.DateTime))

                insert_cmd1.Parameters.Add( _
                New SqlServerCe.SqlCeParameter("exercise", SqlDbType.NChar, 35))

                insert_cmd1.Parameters.Add( _
                    New SqlServerCe.SqlCeParameter("set_number", SqlDbType.Int))

                insert_cmd1.Parameters.Add( _
                    New SqlServerCe.SqlCeParameter("weight", SqlDbType.Int))

                insert_cmd1.Parameters.Add( _
                    New SqlServerCe.SqlCeParameter("reps", SqlDbType.Int))

                insert_cmd1.Parameters("user_name").Value = user_name
                insert_cmd1.Parameters("date").Value = workout_date
                insert_cmd1.Parameters("exercise").Value = thisexercise
                insert_cmd1.Parameters("set_number").Value = exSet1
                insert_cmd1.Parameters("weight").Value = exWeight1
                insert_cmd1.Parameters("reps").Value = exReps1

                ' The connection opens here and stays open for all three inserts; the Finally
                ' block closes it.
                con2.Open()
                ' rowsaffected is overwritten by each insert, so after the third it holds only
                ' that insert's count.
                rowsaffected = insert_cmd1.ExecuteNonQuery()

                ' SET02 input
                insert_cmd2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"

                insert_cmd2.Parameters.Add( _
                New SqlServerCe.SqlCeParameter("user_name", SqlDbType.NChar, 30))

                insert_cmd2.Parameters.Add( _
                 New SqlServerCe.SqlCeParameter("date", SqlDbType.DateTime))

                insert_cmd2.Parameters.Add( _
                New SqlServerCe.SqlCeParameter("exercise", SqlDbType.NChar, 35))

                insert_cmd2.Parameters.Add( _
                    New SqlServerCe.SqlCeParameter("set_number", SqlDbType.Int))

                insert_cmd2.Parameters.Add( _
                    New SqlServerCe.SqlCeParameter("weight", SqlDbType.Int))

                insert_cmd2.Parameters.Add( _
                    New SqlServerCe.SqlCeParameter("reps", SqlDbType.Int))

                insert_cmd2.Parameters("user_name").Value = user_name
                insert_cmd2.Parameters("date").Value = workout_date
                insert_cmd2.Parameters("exercise").Value = thisexercise
                insert_cmd2.Parameters("set_number").Value = exSet2
                insert_cmd2.Parameters("weight").Value = exWeight2
                insert_cmd2.Parameters("reps").Value = exReps2

                ' Each insert runs on its own with no transaction. If this one throws, the first
                ' row is already written and stays in the table.
                rowsaffected = insert_cmd2.ExecuteNonQuery()

                ' SET03 input
                insert_cmd3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"

                insert_cmd3.Parameters.Add( _
                New SqlServerCe.SqlCeParameter("user_name", SqlDbType.NChar, 30))

                insert_cmd3.Parameters.Add( _
                 New SqlServerCe.SqlCeParameter("date", SqlDbType.DateTime))

                insert_cmd3.Parameters.Add( _
                New SqlServerCe.SqlCeParameter("exercise", SqlDbType.NChar, 35))

                insert_cmd3.Parameters.Add( _
                    New SqlServerCe.SqlCeParameter("set_number", SqlDbType.Int))

                insert_cmd3.Parameters.Add( _
                    New SqlServerCe.SqlCeParameter("weight", SqlDbType.Int))

                insert_cmd3.Parameters.Add( _
                    New SqlServerCe.SqlCeParameter("reps", SqlDbType.Int))

                insert_cmd3.Parameters("user_name").Value = user_name
                insert_cmd3.Parameters("date").Value = workout_date
                insert_cmd3.Parameters("exercise").Value = thisexercise
                insert_cmd3.Parameters("set_number").Value = exSet3
                insert_cmd3.Parameters("weight").Value = exWeight3
                insert_cmd3.Parameters("reps").Value = exReps3

                rowsaffected = insert_cmd3.ExecuteNonQuery()
            Catch ex As SqlServerCe.SqlCeException
                ' The message adds the library's error text to the exercise name. The boxes keep
                ' their text, including any zeros filled in above.
                MsgBox("Your " & thisexercise & " sets could not be saved. " & ex.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                ' savecounter is reset before returning so the save key works again. Return skips
                ' the prompt below, and the Finally block still runs.
                savecounter = 0
                Return
            Finally
                ' Closes only if open, since the failure may have come before con2.Open or from
                ' the open itself.
                If con2.State = ConnectionState.Open Then
                    con2.Close()
                End If
            End Try


            ' Alert the user that sets saved, ask for more data or no
            Dim MsgBoxResult As MsgBoxResult
            ' The answer picks between staying on the sheet for another round and hiding it; both
            ' branches clear the nine boxes and their mirrors.
            MsgBoxResult = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")

            If (MsgBoxResult = MsgBoxResult.Yes) Then
                ' The Yes branch: clear everything and return focus to the first box, ready for
                ' the next three lines.
                TextBox1.Text = ""      ' YES clear screen, first textbox start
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
                ' Unchecking raises CheckStateChanged only when the box was checked. The handler
                ' then takes its clearing branch and resets checkboxcounter to 0, keeping the
                ' counter in step with the box.
                CheckBox1.CheckState = CheckState.Unchecked
                TextBox1.Focus()
            ElseIf (MsgBoxResult = MsgBoxResult.No) Then 'NO, put away sheet
                ' The No branch: clear everything as in the Yes branch, then hide the form.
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
                ' The form is hidden, not closed, so this instance and its fields remain for the
                ' next Show.
                Me.Hide()
            End If
            ' Reached after either answer, which reopens the save key.
            savecounter = 0
        End If
    End Sub

    ''' <summary>
    ''' Toggles between filling and clearing. With checkboxcounter at 0 it runs autofill and sets
    ''' the counter to 1; with 1 it clears all boxes and sets it back to 0. Checking fills the sheet
    ''' and unchecking clears it.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        ' The counter, not CheckState, picks the branch, so it only matches the box while every
        ' state change passes through this handler.
        If checkboxcounter = 0 Then
            autofill()
            checkboxcounter = checkboxcounter + 1
        Else
            ' The clearing branch empties the nine boxes, zeroes their mirrors and returns focus
            ' to the first box.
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
    ''' SET1 to REPS3 hold the three lines of the last save, as autofill reads them. autofill
    ''' resets them to 0 at the start of each call.
    ''' </summary>
    Dim checkboxcounter As Integer = 0
    ''' <summary>
    ''' After the read, SET1, WEIGHT1 and REPS1 go to TextBox1 to TextBox3, the 2 fields to
    ''' TextBox4b to TextBox6, and the 3 fields to TextBox7b to TextBox9.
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
    ''' Reads the latest rows for this exercise back into the nine boxes. It uses its own
    ''' connection, opened and closed within the call, and leaves the integer mirrors untouched.
    ''' </summary>
    Sub autofill()
        ' recordcounter counts rows as they are read, starting at 1. It is 1 before the first row
        ' and 4 after three.
        Dim recordcounter As Integer = 1
        Dim lastdate As Date
        Dim cmd As SqlServerCe.SqlCeCommand
        Dim con As SqlServerCe.SqlCeConnection
        Dim reader As SqlServerCe.SqlCeDataReader

        ' The filter value is set here because autofill can run before any save has set
        ' thisexercise.
        thisexercise = "Squats"

        ' The boxes are emptied first, so a read that finds fewer rows leaves the remaining boxes
        ' blank.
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

        ' The same database file as the save handler. It is opened at once because the reader
        ' needs an open connection.
        con = New SqlServerCe.SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        con.Open()

        ' Ordering by date DESC then exercise_id DESC puts the latest day first and, within it, the
        ' rows of the last save first, its third line first. Each save writes its three lines,
        ' blank ones as zeros, so the first three rows are the last save. No user_name filter is
        ' applied, so rows from every user are read.
        Dim queryString As String = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        ' The exercise filter is the only condition in the WHERE clause, bound through the ?
        ' placeholder.
        queryString = queryString & "(exercise = ?"
        queryString = queryString & ") "
        queryString = queryString & " ORDER BY date DESC,exercise_id DESC"

        cmd = New SqlServerCe.SqlCeCommand(queryString, con)
        ' Bound as NChar 35, the size the save handler uses for the exercise column.
        cmd.Parameters.Add(New SqlServerCe.SqlCeParameter("exercise", SqlDbType.NChar, 35))
        cmd.Parameters("exercise").Value = thisexercise

        ' Execute the statement
        reader = cmd.ExecuteReader()
        ' Only the first three rows are kept, the third line of the save first; later rows are
        ' read and dropped.
        Do While reader.Read
            If recordcounter = 1 Then
                ' The first row fixes the date of the save being read back.
                lastdate = CDate(reader("date"))
            ElseIf CDate(reader("date")) <> lastdate Then
                ' A row from an earlier day ends the read. For example, if the newest day held
                ' only two rows, the loop stops at the third, SET1, WEIGHT1 and REPS1 stay 0, and
                ' the first line shows blank.
                Exit Do
            End If
            If recordcounter = 3 Then
                SET1 = CInt(reader("set_number"))
                WEIGHT1 = CInt(reader("weight"))
                REPS1 = CInt(reader("reps"))
            ElseIf recordcounter = 2 Then
                SET2 = CInt(reader("set_number"))
                WEIGHT2 = CInt(reader("weight"))
                REPS2 = CInt(reader("reps"))
            ElseIf recordcounter = 1 Then
                SET3 = CInt(reader("set_number"))
                WEIGHT3 = CInt(reader("weight"))
                REPS3 = CInt(reader("reps"))
            End If
            ' Rows past the third still advance the counter, but no branch above stores them.
            recordcounter = recordcounter + 1
        Loop
        ' The reader is closed before its connection.
        reader.Close()
        con.Close()

        ' The message appears when no row was read.
        If (recordcounter = 1) Then
            ' Informs the user only; the code goes on to write the zero fields, which the blanking
            ' below turns into empty boxes.
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
        End If

        ' A zero field is shown as an empty box. A WEIGHT1 of 0 becomes "0", compares equal to 0
        ' and is blanked, so a stored zero and a line that was not read look the same.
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
