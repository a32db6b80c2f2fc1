' Runs a data-entry form that records three sets of one exercise, each set as a set number, a
' weight and a rep count typed into nine text boxes through on-screen picture-box keys. The digit
' keys, the Clear key and the Next key work from whichever box has focus, and share the clrcounter
' flag, which the focus handlers reset. The Save key turns the boxes into integers, inserts three
' rows into the workout_ppc table of a local SQL Server Compact file, and then clears the form.
' Ticking CheckBox1 calls autofill to reload the newest day's rows, and unticking it clears them
' again.
Imports Microsoft.VisualBasic
Imports System.Data.SqlServerCe

Partial Public Class Dumbbell_Squats_Sheet

    'This call is required by the Windows Form Designer.
    Public Sub New()
        ' Controls declared by the designer exist only after InitializeComponent returns, so any
        ' setup that reads or writes the text boxes, the keys or CheckBox1 belongs after that
        ' call, not before it.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Entry point: Application.Run shows this form and pumps messages until the form is closed.
    ''' The save handler's Me.Hide only hides the form, so the loop keeps running.
    ''' </summary>
    Public Shared Sub Main()
        System.Windows.Forms.Application.Run(New Dumbbell_Squats_Sheet())
    End Sub
    ''' <summary>
    ''' Opens WorkoutWizard through the shared slot in formTracker. An instance already held there
    ''' is closed before a new one replaces it, and Show is then called on the instance the slot
    ''' holds.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If (formTracker.frmWorkoutWizard Is Nothing) Then
            formTracker.frmWorkoutWizard = New WorkoutWizard
        Else ' in case the form was closed and then reloaded
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If
        'change state to show the form
        formTracker.frmWorkoutWizard.Show()

    End Sub

    ''' <summary>
    ''' Every keypad handler writes only to the focused box, and picture boxes do not take focus
    ''' when clicked. Giving TextBox1 focus here lets the first key press land in the first set's
    ''' number box without a tap on that box first.
    ''' </summary>
    Private Sub Dumbbell_Squats_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Focus()
    End Sub
#Region " #Declarations"
    ''' <summary>
    ''' Clear-all flag. A value of 1 means the last Clear press emptied a single focused box, so the
    ''' next Clear empties all nine. Any digit key, or a box gaining focus, puts it back to 0.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' Integer copies of the nine boxes, refreshed on each digit key, zeroed with their box, and
    ''' rebuilt from the box text when saving. Boxes 1 to 3 hold the first set's number, weight and
    ''' reps, 4b to 6 hold the second set's, and 7b to 9 hold the third set's, as the save handler
    ''' maps them.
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
    ''' Save-in-progress flag. The save handler runs only while this is 0, sets it to 1 at once, and
    ''' puts it back to 0 after a failed insert or when the save has finished.
    ''' </summary>
    Dim savecounter As Integer = 0
    ''' <summary>
    ''' Row values bound to the insert parameters. The exercise name is also set by autofill, which
    ''' uses it in its WHERE clause.
    ''' </summary>
    Dim user_name As String
    Dim workout_date As Date
    Dim thisexercise As String
    ''' <summary>
    ''' Per-set values handed to the three inserts, copied from the box integers in box order.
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
    ''' Alternates between 0 and 1 on each check-state change of CheckBox1. At 0 the change runs
    ''' autofill and at 1 it clears the boxes, so the counter stays in step with the tick only while
    ''' each state change passes through that handler.
    ''' </summary>
    Dim checkboxcounter As Integer = 0
    ''' <summary>
    ''' autofill's staging values for the three rows of boxes. Each is reset to 0 before reading,
    ''' and a value of 0 is shown as an empty box.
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
#End Region

    ''' <summary>
    ''' Digit key 1. Only one control can hold focus, so at most one of the nine blocks below runs,
    ''' and it appends the digit to that box. A result above 10000 restarts the box with the digit
    ''' alone: 1000 then 1 gives 10001, which becomes 1, while 999 then 1 gives 9991, which is kept.
    ''' Leading zeros stay in the text, as in 05, but the integer copy reads 5.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' A digit press cancels a pending clear-all, so a later Clear empties only the focused
        ' box.
        clrcounter = 0
        If TextBox1.Focused() = True Then
            TextBox1.Text = TextBox1.Text + "1"

            ' The comparison goes through CDbl, so the box text must be digits only, which is all
            ' the keypad can add.
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "1"
            End If
            ' The integer copy is taken after the cap, so it matches what the box shows, between 0
            ' and 10000.
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused() = True Then
            TextBox2.Text = TextBox2.Text + "1"

            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "1"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused() = True Then
            TextBox3.Text = TextBox3.Text + "1"

            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "1"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused() = True Then
            TextBox4b.Text = TextBox4b.Text + "1"

            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "1"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused() = True Then
            TextBox5.Text = TextBox5.Text + "1"

            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "1"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused() = True Then
            TextBox6.Text = TextBox6.Text + "1"

            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "1"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused() = True Then
            TextBox7b.Text = TextBox7b.Text + "1"

            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "1"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused() = True Then
            TextBox8.Text = TextBox8.Text + "1"

            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "1"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused() = True Then
            TextBox9.Text = TextBox9.Text + "1"

            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "1"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Digit key 2 follows the same steps as key 1 with 2 appended. For example, 5000 then 2 gives
    ''' 50002, which is above 10000, so the box restarts at 2.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0
        If TextBox1.Focused() = True Then
            TextBox1.Text = TextBox1.Text + "2"

            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "2"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused() = True Then
            TextBox2.Text = TextBox2.Text + "2"

            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "2"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused() = True Then
            TextBox3.Text = TextBox3.Text + "2"

            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "2"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused() = True Then
            TextBox4b.Text = TextBox4b.Text + "2"

            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "2"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused() = True Then
            TextBox5.Text = TextBox5.Text + "2"

            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "2"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused() = True Then
            TextBox6.Text = TextBox6.Text + "2"

            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "2"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused() = True Then
            TextBox7b.Text = TextBox7b.Text + "2"

            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "2"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused() = True Then
            TextBox8.Text = TextBox8.Text + "2"

            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "2"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused() = True Then
            TextBox9.Text = TextBox9.Text + "2"

            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "2"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Digit key 3 follows the same pattern. 3333 then 3 gives 33333, so the box restarts at 3,
    ''' while 333 then 3 gives 3333 and is kept.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0
        If TextBox1.Focused() = True Then
            TextBox1.Text = TextBox1.Text + "3"

            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "3"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused() = True Then
            TextBox2.Text = TextBox2.Text + "3"

            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "3"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused() = True Then
            TextBox3.Text = TextBox3.Text + "3"

            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "3"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused() = True Then
            TextBox4b.Text = TextBox4b.Text + "3"

            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "3"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused() = True Then
            TextBox5.Text = TextBox5.Text + "3"

            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "3"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused() = True Then
            TextBox6.Text = TextBox6.Text + "3"

            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "3"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused() = True Then
            TextBox7b.Text = TextBox7b.Text + "3"

            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "3"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused() = True Then
            TextBox8.Text = TextBox8.Text + "3"

            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "3"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused() = True Then
            TextBox9.Text = TextBox9.Text + "3"

            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "3"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Digit key 4 follows the same pattern. The focused box gains a 4, unless the result passes
    ''' 10000, in which case it holds just 4.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0
        If TextBox1.Focused() = True Then
            TextBox1.Text = TextBox1.Text + "4"

            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "4"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused() = True Then
            TextBox2.Text = TextBox2.Text + "4"

            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "4"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused() = True Then
            TextBox3.Text = TextBox3.Text + "4"

            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "4"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused() = True Then
            TextBox4b.Text = TextBox4b.Text + "4"

            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "4"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused() = True Then
            TextBox5.Text = TextBox5.Text + "4"

            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "4"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused() = True Then
            TextBox6.Text = TextBox6.Text + "4"

            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "4"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused() = True Then
            TextBox7b.Text = TextBox7b.Text + "4"

            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "4"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused() = True Then
            TextBox8.Text = TextBox8.Text + "4"

            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "4"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused() = True Then
            TextBox9.Text = TextBox9.Text + "4"

            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "4"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Digit key 5 follows the same pattern. 1000 then 5 gives 10005, just over the cap, so the box
    ''' becomes 5.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0
        If TextBox1.Focused() = True Then
            TextBox1.Text = TextBox1.Text + "5"

            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "5"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused() = True Then
            TextBox2.Text = TextBox2.Text + "5"

            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "5"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused() = True Then
            TextBox3.Text = TextBox3.Text + "5"

            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "5"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused() = True Then
            TextBox4b.Text = TextBox4b.Text + "5"

            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "5"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused() = True Then
            TextBox5.Text = TextBox5.Text + "5"

            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "5"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused() = True Then
            TextBox6.Text = TextBox6.Text + "5"

            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "5"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused() = True Then
            TextBox7b.Text = TextBox7b.Text + "5"

            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "5"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused() = True Then
            TextBox8.Text = TextBox8.Text + "5"

            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "5"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused() = True Then
            TextBox9.Text = TextBox9.Text + "5"

            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "5"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Digit key 6 follows the same pattern as the other digit keys, and the focused box's integer
    ''' copy is refreshed after the cap is applied.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0
        If TextBox1.Focused() = True Then
            TextBox1.Text = TextBox1.Text + "6"

            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "6"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused() = True Then
            TextBox2.Text = TextBox2.Text + "6"

            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "6"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused() = True Then
            TextBox3.Text = TextBox3.Text + "6"

            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "6"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused() = True Then
            TextBox4b.Text = TextBox4b.Text + "6"

            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "6"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused() = True Then
            TextBox5.Text = TextBox5.Text + "6"

            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "6"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused() = True Then
            TextBox6.Text = TextBox6.Text + "6"

            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "6"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused() = True Then
            TextBox7b.Text = TextBox7b.Text + "6"

            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "6"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused() = True Then
            TextBox8.Text = TextBox8.Text + "6"

            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "6"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused() = True Then
            TextBox9.Text = TextBox9.Text + "6"

            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "6"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Digit key 7 follows the same pattern. An empty box becomes 7, since empty text plus 7 is
    ''' just 7.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0
        If TextBox1.Focused() = True Then
            TextBox1.Text = TextBox1.Text + "7"

            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "7"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused() = True Then
            TextBox2.Text = TextBox2.Text + "7"

            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "7"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused() = True Then
            TextBox3.Text = TextBox3.Text + "7"

            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "7"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused() = True Then
            TextBox4b.Text = TextBox4b.Text + "7"

            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "7"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused() = True Then
            TextBox5.Text = TextBox5.Text + "7"

            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "7"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused() = True Then
            TextBox6.Text = TextBox6.Text + "7"

            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "7"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused() = True Then
            TextBox7b.Text = TextBox7b.Text + "7"

            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "7"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused() = True Then
            TextBox8.Text = TextBox8.Text + "7"

            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "7"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused() = True Then
            TextBox9.Text = TextBox9.Text + "7"

            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "7"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Digit key 8 follows the same pattern. 9999 then 8 gives 99998, so the box starts over at 8.
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0
        If TextBox1.Focused() = True Then
            TextBox1.Text = TextBox1.Text + "8"

            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "8"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused() = True Then
            TextBox2.Text = TextBox2.Text + "8"

            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "8"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused() = True Then
            TextBox3.Text = TextBox3.Text + "8"

            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "8"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused() = True Then
            TextBox4b.Text = TextBox4b.Text + "8"

            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "8"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused() = True Then
            TextBox5.Text = TextBox5.Text + "8"

            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "8"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused() = True Then
            TextBox6.Text = TextBox6.Text + "8"

            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "8"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused() = True Then
            TextBox7b.Text = TextBox7b.Text + "8"

            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "8"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused() = True Then
            TextBox8.Text = TextBox8.Text + "8"

            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "8"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused() = True Then
            TextBox9.Text = TextBox9.Text + "8"

            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "8"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Digit key 9 follows the same pattern. 999 then 9 gives 9999, which stays, and one more 9
    ''' gives 99999, which restarts the box at 9.
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0
        If TextBox1.Focused() = True Then
            TextBox1.Text = TextBox1.Text + "9"

            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "9"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused() = True Then
            TextBox2.Text = TextBox2.Text + "9"

            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "9"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused() = True Then
            TextBox3.Text = TextBox3.Text + "9"

            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "9"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused() = True Then
            TextBox4b.Text = TextBox4b.Text + "9"

            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "9"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused() = True Then
            TextBox5.Text = TextBox5.Text + "9"

            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "9"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused() = True Then
            TextBox6.Text = TextBox6.Text + "9"

            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "9"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused() = True Then
            TextBox7b.Text = TextBox7b.Text + "9"

            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "9"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused() = True Then
            TextBox8.Text = TextBox8.Text + "9"

            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "9"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused() = True Then
            TextBox9.Text = TextBox9.Text + "9"

            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "9"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If


    End Sub

    ''' <summary>
    ''' Digit key 0. 1000 then 0 gives 10000, which is not above the cap and stays, so 10000 is the
    ''' largest value a box can hold. One more 0 gives 100000, and the box restarts at 0. On an
    ''' empty box the text becomes 0.
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If TextBox1.Focused() = True Then
            TextBox1.Text = TextBox1.Text + "0"

            ' Restarting at 0 leaves a 0 in the box rather than an empty one, and the save handler
            ' stores it as 0.
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "0"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused() = True Then
            TextBox2.Text = TextBox2.Text + "0"

            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "0"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused() = True Then
            TextBox3.Text = TextBox3.Text + "0"

            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "0"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused() = True Then
            TextBox4b.Text = TextBox4b.Text + "0"

            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "0"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused() = True Then
            TextBox5.Text = TextBox5.Text + "0"

            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "0"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused() = True Then
            TextBox6.Text = TextBox6.Text + "0"

            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "0"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused() = True Then
            TextBox7b.Text = TextBox7b.Text + "0"

            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "0"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused() = True Then
            TextBox8.Text = TextBox8.Text + "0"

            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "0"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused() = True Then
            TextBox9.Text = TextBox9.Text + "0"

            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "0"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Clear key. The first press empties the focused box and sets clrcounter to 1. A second press,
    ''' with no digit or focus change in between, empties all nine boxes. The Focus call on TextBox1
    ''' then lets the TextBox1 block below run as well, so clrcounter ends at 1 again and a third
    ''' press wipes every box once more.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        ' The clear-all check comes before the per-box checks, so a second press wipes all the
        ' boxes before the focused box is considered.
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
            ' Focusing TextBox1 fires its GotFocus handler, which zeroes clrcounter when focus
            ' came from another box. The TextBox1 block just below then sets it back to 1.
            TextBox1.Focus()
        End If
        ' Only the focused box passes one of these checks. With no box focused, a press changes
        ' nothing beyond the clear-all above.
        If TextBox1.Focused() = True Then
            TextBox1.Text = ""
            textbox1Value = 0
            clrcounter = 1
        End If
        If TextBox2.Focused() = True Then
            TextBox2.Text = ""
            textbox2Value = 0
            clrcounter = 1
        End If
        If TextBox3.Focused() = True Then
            TextBox3.Text = ""
            textbox3Value = 0
            clrcounter = 1
        End If
        If TextBox4b.Focused() = True Then
            TextBox4b.Text = ""
            textbox4bValue = 0
            clrcounter = 1
        End If
        If TextBox5.Focused() = True Then
            TextBox5.Text = ""
            textbox5Value = 0
            clrcounter = 1
        End If
        If TextBox6.Focused() = True Then
            TextBox6.Text = ""
            textbox6Value = 0
            clrcounter = 1
        End If
        If TextBox7b.Focused() = True Then
            TextBox7b.Text = ""
            textbox7bValue = 0
            clrcounter = 1
        End If
        If TextBox8.Focused() = True Then
            TextBox8.Text = ""
            textbox8Value = 0
            clrcounter = 1
        End If
        If TextBox9.Focused() = True Then
            TextBox9.Text = ""
            textbox9Value = 0
            clrcounter = 1
        End If

    End Sub

    ''' <summary>
    ''' Moving into any box cancels a pending clear-all, so a Clear press after switching boxes
    ''' empties only the new box. The other eight handlers below do the same for their own boxes.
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
    ''' Next key. It moves focus forward through the boxes in set order, 1, 2, 3, 4b, 5, 6, 7b, 8,
    ''' 9, and from 9 back to 1. If no box has focus, nothing moves, and each move fires GotFocus,
    ''' which cancels a pending clear-all.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' Focus() moves focus at once, so without this flag the check for the newly focused box
        ' would pass too. Starting from TextBox5, for example, focus would run on through 6, 7b, 8
        ' and 9 and wrap back to TextBox1 in one press. The flag stops after the first move.
        Dim tabswitch As Integer = 0


        If TextBox1.Focused = True And tabswitch = 0 Then
            TextBox2.Focus()
            tabswitch = 1
        End If
        If TextBox2.Focused = True And tabswitch = 0 Then
            TextBox3.Focus()
            tabswitch = 1
        End If
        If TextBox3.Focused = True And tabswitch = 0 Then
            TextBox4b.Focus()
            tabswitch = 1
        End If
        If TextBox4b.Focused = True And tabswitch = 0 Then
            TextBox5.Focus()
            tabswitch = 1
        End If
        If TextBox5.Focused = True And tabswitch = 0 Then
            TextBox6.Focus()
            tabswitch = 1
        End If
        If TextBox6.Focused = True And tabswitch = 0 Then
            TextBox7b.Focus()
            tabswitch = 1
        End If
        If TextBox7b.Focused = True And tabswitch = 0 Then
            TextBox8.Focus()
            tabswitch = 1
        End If
        If TextBox8.Focused = True And tabswitch = 0 Then
            TextBox9.Focus()
            tabswitch = 1
        End If
        If TextBox9.Focused = True And tabswitch = 0 Then
            TextBox1.Focus()
            tabswitch = 1
        End If

    End Sub

    ''' <summary>
    ''' Save key. It fills empty boxes with 0, converts all nine to integers, and inserts one row
    ''' per set with today's date and this exercise. It then asks whether more sets follow: Yes
    ''' clears the boxes for new entry, and No clears them and hides the form.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        Dim myResponse As MsgBoxResult
        Dim MyConnection As SqlCeConnection
        ' The flag stays at 1 for the whole save, so a press that arrives while the save runs is
        ' ignored.
        If savecounter = 0 Then
            savecounter = 1

            ' Assigning 0 to Text stores the string 0, so CInt below never sees an empty box, and
            ' a blank set is saved as zeros.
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

            ' CInt needs each box to hold digits only, which the keypad and the 0 fill above give.
            ' The converted values overwrite whatever the digit keys stored.
            textbox1Value = CInt(TextBox1.Text)
            textbox2Value = CInt(TextBox2.Text)
            textbox3Value = CInt(TextBox3.Text)
            textbox4bValue = CInt(TextBox4b.Text)
            textbox5Value = CInt(TextBox5.Text)
            textbox6Value = CInt(TextBox6.Text)
            textbox7bValue = CInt(TextBox7b.Text)
            textbox8Value = CInt(TextBox8.Text)
            textbox9Value = CInt(TextBox9.Text)
            ' This mapping fixes the box layout: 1, 2 and 3 become set one's number, weight and
            ' reps, 4b, 5 and 6 become set two's, and 7b, 8 and 9 become set three's. autofill
            ' fills the boxes back in the same order.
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

            ' Today carries no time of day, so every save on one day gets the same date value.
            ' autofill orders the rows of this date by exercise_id, so the last save of the day
            ' comes back.
            workout_date = System.DateTime.Today
            Dim sessionDate As Date = workout_date
            ' Each row gets this same user_name, and autofill does not filter on user_name, so
            ' rows are told apart by exercise and date only.
            user_name = "xxx"
            ' autofill filters on this same exercise text, so the two must match exactly for saved
            ' rows to be found again.
            thisexercise = "Dumbbell Squats"
            MyConnection = Nothing
            Try
                'create the connection objects and assign a connection string
                MyConnection = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
                ' create the data command objects
                Dim sqlComm1 As SqlCeCommand = MyConnection.CreateCommand()
                ' Three separate commands share the one connection. Each is built with its own
                ' parameter set and run in turn.
                Dim sqlComm2 As SqlCeCommand = MyConnection.CreateCommand()
                Dim sqlComm3 As SqlCeCommand = MyConnection.CreateCommand()
                ' The ? placeholders are bound by position, so the parameters must be added in the
                ' same order as the column list: user_name, date, exercise, set_number, weight,
                ' reps.
                sqlComm1.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                sqlComm1.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                sqlComm1.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                sqlComm1.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                sqlComm1.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                sqlComm1.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                sqlComm1.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                sqlComm1.Parameters.Item("user_name").Value = user_name
                ' All three rows carry the same workout_date value, which is the value autofill
                ' groups rows by.
                sqlComm1.Parameters.Item("date").Value = workout_date
                sqlComm1.Parameters.Item("exercise").Value = thisexercise
                sqlComm1.Parameters.Item("set_number").Value = exSet1
                sqlComm1.Parameters.Item("weight").Value = exWeight1
                sqlComm1.Parameters.Item("reps").Value = exReps1
                ' The connection is opened once, here, after the first command is fully set up. It
                ' stays open for all three inserts until the Finally block.
                MyConnection.Open()
                'executes sql statement that inserts data into table
                sqlComm1.ExecuteNonQuery()
                ' Second set's row. It uses the same statement and parameter order as the first
                ' and is bound to the second row of boxes.
                sqlComm2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                sqlComm2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                sqlComm2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                sqlComm2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                sqlComm2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                sqlComm2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                sqlComm2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                sqlComm2.Parameters.Item("user_name").Value = user_name
                sqlComm2.Parameters.Item("date").Value = workout_date
                sqlComm2.Parameters.Item("exercise").Value = thisexercise
                sqlComm2.Parameters.Item("set_number").Value = exSet2
                sqlComm2.Parameters.Item("weight").Value = exWeight2
                sqlComm2.Parameters.Item("reps").Value = exReps2
                'executes sql statement that inserts data into table

                sqlComm2.ExecuteNonQuery()
                ' Third set's row, taken from boxes 7b, 8 and 9, and inserted last.
                sqlComm3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                sqlComm3.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                sqlComm3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                sqlComm3.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                sqlComm3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                sqlComm3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                sqlComm3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                sqlComm3.Parameters.Item("user_name").Value = user_name
                sqlComm3.Parameters.Item("date").Value = workout_date
                sqlComm3.Parameters.Item("exercise").Value = thisexercise
                sqlComm3.Parameters.Item("set_number").Value = exSet3
                sqlComm3.Parameters.Item("weight").Value = exWeight3
                sqlComm3.Parameters.Item("reps").Value = exReps3
                'executes sql statement that inserts data into table

                sqlComm3.ExecuteNonQuery()
            Catch myException As SqlCeException
                ' Only SqlCeException is caught here. The flag is reset so Save can be pressed
                ' again with the boxes as they stand, empties now showing 0, and Exit Sub skips
                ' the prompt but still runs Finally.
                MsgBox("Your " & thisexercise & " sets could not be saved. " & myException.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                savecounter = 0
                Exit Sub
            Finally
                ' Closes only an open connection, since a failure before Open leaves it closed.
                If MyConnection.State = ConnectionState.Open Then
                    MyConnection.Close()
                End If
            End Try

            ' Reached only after all three inserts succeed, since the Catch branch exits first.
            myResponse = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo + MsgBoxStyle.ApplicationModal, "Workout Wizard")
            If myResponse = MsgBoxResult.Yes Then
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
                ' Unticking CheckBox1 raises CheckStateChanged when the box was ticked. With
                ' checkboxcounter at 1, that handler clears the boxes again and resets the counter
                ' to 0, keeping the counter in step with the tick. If the box was already
                ' unticked, no event fires and the counter is left as it is.
                CheckBox1.CheckState = CheckState.Unchecked
                TextBox1.Focus()


            End If

            ' A Yes/No box returns only Yes or No, so exactly one of these two branches runs.
            If myResponse = MsgBoxResult.No Then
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
                ' Hides rather than closes, so the form keeps its state and the application's
                ' message loop keeps running.
                Me.Hide()

            End If
            ' Reached after either answer, and re-enables Save.
            savecounter = 0
        End If
    End Sub

    ''' <summary>
    ''' Toggles on each check-state change. The first change loads the newest saved day through
    ''' autofill, and the next clears every box and refocuses TextBox1. For example, a tick runs
    ''' autofill and sets the counter to 1, and the following untick clears the boxes and sets it to
    ''' 0.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        If checkboxcounter = 0 Then
            autofill()
            ' The counter moves to 1 even when autofill found no rows, so the next change clears
            ' the boxes.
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
            ' Focus goes back to TextBox1 so that keypad input starts at the first box again.
            TextBox1.Focus()
            checkboxcounter = 0
        End If
    End Sub

#Region " AutoFill Sub "
    ''' <summary>
    ''' Loads up to three rows for this exercise into the boxes, newest date first and newest row
    ''' first within a date, so the last save's three lines fill their own rows. Only the newest
    ''' date's rows are used, and after the third they are read and ignored. If the newest date has
    ''' fewer than three rows, the remaining slots stay blank.
    ''' </summary>
    Sub autofill()
        Dim mCmd As SqlCeCommand
        Dim mConn As SqlCeConnection
        Dim mDr As SqlCeDataReader
        ' counter numbers the rows read, starting at 1. It picks which box row a record goes to
        ' and, after the loop, shows whether any row was read.
        Dim counter As Integer = 1
        Dim lastdate As Date
        ' Set here as well as in the save handler, since autofill can run before any save has set
        ' it.
        thisexercise = "Dumbbell Squats"

        ' The boxes and staging values are emptied first, so nothing from earlier input survives
        ' when fewer than three rows come back.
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

        ' Opened here and closed after the reader. It names the same database file that the save
        ' handler writes to.
        mConn = New SqlCeConnection("Data Source=" & "\My Documents\pww_dbase.sdf")
        mConn.Open()
        Dim strSQL As String
        ' ORDER BY date DESC puts the latest day first, and exercise_id DESC puts the last save's
        ' rows first within it, its third line first. Rows saved from blank boxes, all zeros, are
        ' read too.
        strSQL = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        strSQL = strSQL & "(exercise = ?"
        strSQL = strSQL & ")  ORDER BY date DESC,exercise_id DESC"
        mCmd = New SqlCeCommand(strSQL, mConn)
        ' The exercise text is bound as a parameter, matching the value the save handler inserts.
        mCmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        mCmd.Parameters.Item("exercise").Value = thisexercise
        mDr = mCmd.ExecuteReader
        ' For example, rows may be read in the order day 2 id 12, day 2 id 11, day 2 id 10, day 1
        ' id 9. Row 12 sets lastdate and fills the third row of boxes, 11 fills the second row,
        ' and 10 fills the first row. Row 9 has an older date, so the loop exits with counter at
        ' 4.
        While mDr.Read
            ' Only the first row fixes lastdate. Each later row is compared with it, and the first
            ' row from another date ends the loop.
            If counter = 1 Then lastdate = CDate(mDr("date"))
            If CDate(mDr("date")) <> lastdate Then Exit While
            'Pull data from the data reader here
            If counter = 3 Then
                ' Each Object from the reader is converted to Integer on assignment.
                SET1 = mDr("set_number")
                WEIGHT1 = mDr("weight")
                REPS1 = mDr("reps")

            ElseIf counter = 2 Then
                SET2 = mDr("set_number")
                WEIGHT2 = mDr("weight")
                REPS2 = mDr("reps")
            ElseIf counter = 1 Then
                SET3 = mDr("set_number")
                WEIGHT3 = mDr("weight")
                REPS3 = mDr("reps")

            End If
            ' counter keeps rising past 3, so extra rows of the same date are read without
            ' changing any box.
            counter = counter + 1
        End While
        ' The reader is closed before its connection.
        mDr.Close()
        mConn.Close()

        ' counter is still 1 only when no row was read.
        If counter = 1 Then
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
        End If

        ' Assigning an Integer to Text gives its digit string, and the comparison with 0 converts
        ' the text back to a number. A stored 0 and an unread slot therefore both show as an empty
        ' box. Only the text is written here; the integer copies catch up when Save reads the
        ' boxes.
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

        ' The second set's values go to the middle row of boxes.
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

        ' The third row of boxes gets the values of the first record read.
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
#End Region

End Class
