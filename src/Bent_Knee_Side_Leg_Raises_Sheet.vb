' Runs a data-entry form for one exercise. Nine text boxes hold set, weight and reps for three
' lines, and an on-screen keypad of picture boxes fills them. The digit, clear and next-box
' handlers act on whichever box has focus and keep an Integer copy of each box in step with its
' text. The save handler writes the three lines as three rows of workout_ppc in a SQL Server
' Compact file. The check box alternately loads the last saved lines through autofill and blanks
' the boxes again, while clrcounter, savecounter and checkboxcounter tie consecutive clicks
' together.
Imports System.Data.SqlServerCe
Public Class Bent_Knee_Side_Leg_Raises_Sheet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Integer copies of the nine boxes, named after them. Digit keys and the save handler assign
    ''' them from the box text, and every clearing path sets them to 0 at the same time it blanks
    ''' the text.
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
    ''' Set to 1 after the clear key has just blanked a box, so a second clear in a row blanks all
    ''' nine; any digit key and any box gaining focus set it back to 0.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' Set to 1 while the save handler is running and back to 0 when it finishes or hits a database
    ''' error, so a save click that arrives while it is 1 does nothing.
    ''' </summary>
    Dim savecounter As Integer = 0
    ''' <summary>
    ''' Bound to the user_name, date and exercise parameters of each insert. thisexercise is also
    ''' the filter in autofill, so both places must hold the same text for saved rows to be found
    ''' again.
    ''' </summary>
    Dim user_name As String
    Dim workout_date As Date
    Dim thisexercise As String
    ''' <summary>
    ''' Line values handed to the three inserts; only the save handler sets them, from the textbox
    ''' copies.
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
    ''' Counts check-box state changes: 0 means the next change runs autofill, and 1 means the next
    ''' change blanks the boxes. It follows the number of changes, not whether the box is actually
    ''' checked.
    ''' </summary>
    Dim checkboxcounter As Integer = 0
    ''' <summary>
    ''' Set, weight and reps of the last three rows read by autofill. Each call sets them to 0 first.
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
    ''' InitializeComponent creates the boxes, picture boxes, check box and menu item whose events
    ''' the handlers below are bound to through Handles.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Entry point when this form is the startup object: Application.Run shows it and returns only
    ''' when it closes.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New Bent_Knee_Side_Leg_Raises_Sheet)
    End Sub
    ''' <summary>
    ''' Opens a fresh WorkoutWizard. An instance already held in formTracker.frmWorkoutWizard is
    ''' closed before the field is replaced, so the old form is not left open behind the new one.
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
    Private Sub Bent_Knee_Side_Leg_Raises_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Digit key 1. It appends the digit to the focused box, then keeps the number at no more than
    ''' 10000: if appending pushes it past that, the box restarts with the digit alone. The Integer
    ''' copy is then taken from the text. Example: TextBox2 holds 2500, appending gives 25001, which
    ''' is over 10000, so the box becomes 1 and textbox2Value becomes 1. Every digit key below
    ''' repeats these steps with its own digit.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Any digit ends a pending double clear, so the next clear press only empties one box.
        clrcounter = 0
        ' Only one control holds focus at a time, so at most one of these nine blocks changes a
        ' box per click.
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "1"
            ' The box text is converted to a number for this comparison. Exactly 10000 passes:
            ' 1000 followed by 0 keeps 10000.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If
            ' Leading zeros stay in the text but not in the Integer: 0 then 1 shows 01 and stores
            ' 1.
            textbox1Value = TextBox1.Text
        End If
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
    ''' Digit key 2, same steps as digit key 1. Example: TextBox9 at 9999 plus 2 gives 99992, which
    ''' is over the limit, so the box shows 2 and textbox9Value becomes 2.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "2"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "2"
            End If
            textbox1Value = TextBox1.Text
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
    ''' Digit key 3, same steps as digit key 1. Example: an empty TextBox1 becomes 3, well under the
    ''' limit, so textbox1Value is 3.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "3"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "3"
            End If
            textbox1Value = TextBox1.Text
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
    ''' Digit key 4, same steps as digit key 1. Example: TextBox3 at 12 becomes 124 and
    ''' textbox3Value becomes 124.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "4"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "4"
            End If
            textbox1Value = TextBox1.Text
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

    ''' <summary>
    ''' Digit key 5, same steps as digit key 1. Example: TextBox5 at 1000 plus 5 gives 10005, which
    ''' is over 10000, so the box restarts at 5.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "5"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "5"
            End If
            textbox1Value = TextBox1.Text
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
    ''' Digit key 6, same steps as digit key 1. Example: TextBox6 at 999 becomes 9996, which is
    ''' under the limit and kept.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "6"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "6"
            End If
            textbox1Value = TextBox1.Text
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

    ''' <summary>
    ''' Digit key 7, same steps as digit key 1. Example: TextBox8 at 2000 plus 7 gives 20007, so the
    ''' box restarts at 7.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "7"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "7"
            End If
            textbox1Value = TextBox1.Text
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
    ''' Digit key 8, same steps as digit key 1. Example: TextBox4b at 1 becomes 18 and
    ''' textbox4bValue becomes 18.
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "8"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "8"
            End If
            textbox1Value = TextBox1.Text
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
    ''' Digit key 9, same steps as digit key 1. Example: TextBox7b at 5 becomes 59.
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "9"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "9"
            End If
            textbox1Value = TextBox1.Text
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
    ''' Digit key 0, same steps as digit key 1. Example: 1000 then 0 gives exactly 10000 and is
    ''' kept, but 9999 then 0 gives 99990, so the box restarts as 0.
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text & "0"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "0"
            End If
            textbox1Value = TextBox1.Text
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
    ''' Clear key. The first press blanks only the focused box and sets clrcounter to 1. A second
    ''' press before any digit or focus change blanks all nine boxes. Example: with focus in
    ''' TextBox5, pressing clear twice empties TextBox5 and then every box.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        ' This block runs before the focused-box blocks, which set clrcounter back to 1. So while
        ' a box keeps focus, further presses keep clearing all nine.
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
        End If
        ' Setting clrcounter here, after the all-box block, is what arms the next press. If no box
        ' has focus, the counter stays 0.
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
    ''' A box gaining focus, by touch or through the next-box key, cancels a pending double clear.
    ''' The next clear then empties only the newly focused box. The eight handlers below do the same
    ''' for the other boxes.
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
    ''' Next-box key. It moves focus one box forward in line order, and from TextBox9 back to
    ''' TextBox1.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        ' fcscounter stops the chain after one move. Focus changes which box reports Focused, so
        ' without this guard the later tests could see the box just focused and move on again
        ' within the same click.
        Dim fcscounter As Integer = 0
        If TextBox1.Focused = True And fcscounter = 0 Then
            TextBox2.Focus()
            fcscounter = 1
        End If
        If TextBox2.Focused = True And fcscounter = 0 Then
            TextBox3.Focus()
            fcscounter = 1
        End If
        If TextBox3.Focused = True And fcscounter = 0 Then
            TextBox4b.Focus()
            fcscounter = 1
        End If
        If TextBox4b.Focused = True And fcscounter = 0 Then
            TextBox5.Focus()
            fcscounter = 1
        End If
        If TextBox5.Focused = True And fcscounter = 0 Then
            TextBox6.Focus()
            fcscounter = 1
        End If
        If TextBox6.Focused = True And fcscounter = 0 Then
            TextBox7b.Focus()
            fcscounter = 1
        End If
        If TextBox7b.Focused = True And fcscounter = 0 Then
            TextBox8.Focus()
            fcscounter = 1
        End If
        If TextBox8.Focused = True And fcscounter = 0 Then
            TextBox9.Focus()
            fcscounter = 1
        End If
        If TextBox9.Focused = True And fcscounter = 0 Then
            TextBox1.Focus()
            fcscounter = 1
        End If
    End Sub

    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        ' Guards against starting a second save while this one is still running. Both the
        ' database-error path and the normal end set savecounter back to 0.
        If savecounter = 0 Then
            savecounter = 1
            Dim myconnection As SqlCeConnection
            Dim mycommand As SqlCeCommand
            Dim mycommand2 As SqlCeCommand
            Dim mycommand3 As SqlCeCommand
            ' Assigning the number 0 stores the text 0, so an empty box converts to 0 below rather
            ' than failing the Integer conversion.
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

            ' Each box text is converted to Integer here, so values placed in the boxes by
            ' autofill are saved even though autofill does not update the copies.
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

            ' Date.Today has no time part, so every save on one day carries the same date. The
            ' autofill sort tells two saves from the same day apart by exercise_id.
            workout_date = Date.Today
            user_name = "xxx"
            thisexercise = "Bent-Knee Side Leg Raises"

            myconnection = Nothing
            Try
                ' This is the same database file that autofill reads, so saved rows are read back
                ' from there.
                myconnection = New _
                  SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
                mycommand = myconnection.CreateCommand()
                mycommand2 = myconnection.CreateCommand()
                mycommand3 = myconnection.CreateCommand()
                ' The ? markers are positional: they take the parameters in the order they are
                ' added. The Add calls must therefore stay in column order: user_name, date,
                ' exercise, set_number, weight, reps.
                mycommand.CommandText = _
                    "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                mycommand.Parameters.Add( _
                  New System.Data.SqlServerCe.SqlCeParameter("user_name", SqlDbType.NChar, 30))
                mycommand.Parameters.Add( _
                  New System.Data.SqlServerCe.SqlCeParameter("date", SqlDbType.DateTime))
                ' The exercise parameter has the same type and size as the filter parameter in
                ' autofill, so the name saved here is the one that query looks for.
                mycommand.Parameters.Add( _
                  New System.Data.SqlServerCe.SqlCeParameter("exercise", SqlDbType.NChar, 35))
                mycommand.Parameters.Add( _
                  New System.Data.SqlServerCe.SqlCeParameter("set_number", SqlDbType.Int))
                mycommand.Parameters.Add( _
                  New System.Data.SqlServerCe.SqlCeParameter("weight", SqlDbType.Int))
                mycommand.Parameters.Add( _
                  New System.Data.SqlServerCe.SqlCeParameter("reps", SqlDbType.Int))
                mycommand.Parameters("user_name").Value = user_name
                mycommand.Parameters("date").Value = workout_date
                mycommand.Parameters("exercise").Value = thisexercise
                mycommand.Parameters("set_number").Value = exSet1
                mycommand.Parameters("weight").Value = exWeight1
                mycommand.Parameters("reps").Value = exReps1
                ' The connection opens only after the first command is fully built. All three
                ' inserts then run one after another on this one open connection.
                myconnection.Open()
                mycommand.ExecuteNonQuery()
                mycommand2.CommandText = _
                            "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                mycommand2.Parameters.Add( _
                  New System.Data.SqlServerCe.SqlCeParameter("user_name", SqlDbType.NChar, 30))
                mycommand2.Parameters.Add( _
                  New System.Data.SqlServerCe.SqlCeParameter("date", SqlDbType.DateTime))
                mycommand2.Parameters.Add( _
                  New System.Data.SqlServerCe.SqlCeParameter("exercise", SqlDbType.NChar, 35))
                mycommand2.Parameters.Add( _
                  New System.Data.SqlServerCe.SqlCeParameter("set_number", SqlDbType.Int))
                mycommand2.Parameters.Add( _
                  New System.Data.SqlServerCe.SqlCeParameter("weight", SqlDbType.Int))
                mycommand2.Parameters.Add( _
                  New System.Data.SqlServerCe.SqlCeParameter("reps", SqlDbType.Int))
                mycommand2.Parameters("user_name").Value = user_name
                mycommand2.Parameters("date").Value = workout_date
                mycommand2.Parameters("exercise").Value = thisexercise
                mycommand2.Parameters("set_number").Value = exSet2
                mycommand2.Parameters("weight").Value = exWeight2
                mycommand2.Parameters("reps").Value = exReps2
                mycommand2.ExecuteNonQuery()
                mycommand3.CommandText = _
                            "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                mycommand3.Parameters.Add( _
                  New System.Data.SqlServerCe.SqlCeParameter("user_name", SqlDbType.NChar, 30))
                mycommand3.Parameters.Add( _
                  New System.Data.SqlServerCe.SqlCeParameter("date", SqlDbType.DateTime))
                mycommand3.Parameters.Add( _
                  New System.Data.SqlServerCe.SqlCeParameter("exercise", SqlDbType.NChar, 35))
                mycommand3.Parameters.Add( _
                  New System.Data.SqlServerCe.SqlCeParameter("set_number", SqlDbType.Int))
                mycommand3.Parameters.Add( _
                  New System.Data.SqlServerCe.SqlCeParameter("weight", SqlDbType.Int))
                mycommand3.Parameters.Add( _
                  New System.Data.SqlServerCe.SqlCeParameter("reps", SqlDbType.Int))
                mycommand3.Parameters("user_name").Value = user_name
                mycommand3.Parameters("date").Value = workout_date
                mycommand3.Parameters("exercise").Value = thisexercise
                mycommand3.Parameters("set_number").Value = exSet3
                mycommand3.Parameters("weight").Value = exWeight3
                mycommand3.Parameters("reps").Value = exReps3
                mycommand3.ExecuteNonQuery()
            Catch myerror As SqlCeException
                ' Only SqlCeException is handled here. savecounter is reset so the user can press
                ' save again, and Exit Sub skips the question below while Finally still runs.
                MsgBox("Your " & thisexercise & " sets could not be saved. " & myerror.Message, , "Workout Wizard")
                savecounter = 0
                Exit Sub
            Finally
                ' Finally closes the connection on both the success path and the handled error
                ' path.
                If myconnection.State = ConnectionState.Open Then
                    myconnection.Close()
                End If
            End Try
            ' Both answers blank all nine boxes and zero their copies. They differ only in whether
            ' the form stays for more entry.
            Dim Msgboxresults As MsgBoxResult
            Msgboxresults = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")
            If Msgboxresults = MsgBoxResult.Yes Then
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
                ' Unchecking raises CheckStateChanged when the box was checked, and that handler's
                ' clearing branch puts checkboxcounter back to 0, so the next check runs autofill
                ' again. If the box was already unchecked, no event fires.
                CheckBox1.CheckState = CheckState.Unchecked
                TextBox1.Focus()
            End If
            If Msgboxresults = MsgBoxResult.No Then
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
                ' Hide, not Close, keeps the form instance and its fields, such as
                ' checkboxcounter, for the next time it is shown.
                Me.Hide()
            End If
            ' Save is allowed again once the question has been answered.
            savecounter = 0
        End If
    End Sub


    ''' <summary>
    ''' Each check-state change alternates between loading and clearing, driven by checkboxcounter.
    ''' Example: checking with the counter at 0 runs autofill and raises the counter to 1;
    ''' unchecking then blanks the boxes and sets the counter back to 0.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        If checkboxcounter = 0 Then
            ' autofill runs before the counter is raised. If it throws, the counter stays 0 and
            ' the next change tries to load again.
            autofill()
            checkboxcounter = checkboxcounter + 1
        Else
            ' The clearing branch blanks all nine boxes and their copies. It runs whether this
            ' change checked or unchecked the box.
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
    ''' Fills the nine boxes with the three lines of the last save for this exercise. Rows are
    ''' sorted newest date first, then newest row first, so the first three rows read fill lines
    ''' 3, 2 and 1. The rows of zeros saved for empty sets are read too, and show as blank.
    ''' Rows from every user_name are included.
    ''' </summary>
    Public Sub autofill()
        Dim counter As Integer = 1
        thisexercise = "Bent-Knee Side Leg Raises"
        ' Zeroing the fields and blanking the boxes first means a date with fewer than three rows
        ' leaves the missing lines blank. Values from an earlier call do not remain.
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
        Dim myconnection As SqlCeConnection
        Dim mycommand As SqlCeCommand
        Dim myReader As SqlCeDataReader
        ' Same database file as the save handler. A failure to open or read propagates to the
        ' caller, and the reader and connection are closed on the way out.
        myconnection = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        myReader = Nothing
        Try
        ' Open is inside Try, so Finally closes the connection when the query fails.
        myconnection.Open()
        ' The exercise name is passed as a parameter, not spliced into the SQL text.
        Dim SQLstring As String = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        SQLstring = SQLstring & "(exercise = ?"
        SQLstring = SQLstring & ")  ORDER BY date DESC,exercise_id DESC"
        mycommand = New SqlCeCommand(SQLstring, myconnection)
        mycommand.Parameters.Add( _
          New System.Data.SqlServerCe.SqlCeParameter("exercise", SqlDbType.NChar, 35))
        mycommand.Parameters("exercise").Value = thisexercise

        myReader = mycommand.ExecuteReader()
        ' Only the first three rows of the newest date are stored; later rows of that date are
        ' read and ignored, and a row of an earlier date ends the loop.
        Dim lastDate As Date
        While myReader.Read()
            ' lastDate is set only by row 1, and the counter > 1 test keeps this comparison from
            ' using it before then. Example: two saves today give six rows. Rows 1 to 3 are the
            ' later save, rows 4 to 6 pass this test but match no branch, and a row from yesterday
            ' ends the loop.
            If counter > 1 AndAlso CDate(myReader("date")) <> lastDate Then Exit While
            ' Row 3 is the oldest of the three rows, so it fills the first three boxes.
            If counter = 3 Then
                SET1 = myReader("set_number")
                WEIGHT1 = myReader("weight")
                REPS1 = myReader("reps")
            ElseIf counter = 2 Then
                SET2 = myReader("set_number")
                WEIGHT2 = myReader("weight")
                REPS2 = myReader("reps")
            ElseIf counter = 1 Then
                ' The date of the first row fixes which day's save is shown.
                lastDate = CDate(myReader("date"))
                SET3 = myReader("set_number")
                WEIGHT3 = myReader("weight")
                REPS3 = myReader("reps")
            End If
            counter = counter + 1
        End While
        Finally
            ' myReader is still Nothing when ExecuteReader was not reached, so it is closed only
            ' when it exists.
            If Not myReader Is Nothing Then
                myReader.Close()
            End If
            myconnection.Close()
        End Try
        ' The message appears only when no row has been read.
        If counter = 1 Then
            ' With no rows, the boxes stay blank after the message, because every field is still
            ' 0.
            MsgBox("Sorry, There are no entries to display for this exercise.", , "Workout Wizard")
        End If

        ' Each field is written to its box, and the text is compared back to 0 as a number. The
        ' Integer copies such as textbox1Value are not updated here; they keep their earlier
        ' values until a digit key or the save handler reads the text again.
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
