' Runs a touch-screen entry sheet for one exercise. Nine text boxes form three rows of set number,
' weight and reps, and picture boxes act as a keypad with ten digit keys, a clear key, an enter
' key and a save key. Digit and enter taps act on the box that holds the focus, and the enter key
' walks the focus through the boxes row by row. Save writes the three rows as three inserts into
' the workout_ppc table of a SQL Server Compact file and then clears the sheet. Checking and
' unchecking CheckBox1 takes turns refilling the sheet from the newest saved date for this
' exercise and clearing it. Three counters carry state between taps: clrcounter arms a sheet-wide
' clear, savecounter blocks save while it runs, and checkboxcounter chooses between autofill and
' clear.
Imports System.Data.SqlServerCe

Public Class Front_Dumbbell_Raises_Sheet

    ''' <summary>
    ''' Builds the form's controls. InitializeComponent has to run before any handler touches the
    ''' text boxes, the picture boxes or CheckBox1.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'variables to track if the new input is replacing the existing digit
    Dim textbox1Value As Integer
    ''' <summary>
    ''' Each digit tap refreshes these mirrors and each clear resets them to 0. The save handler
    ''' reads the boxes again before it inserts, so a stale mirror never reaches the database.
    ''' </summary>
    Dim textbox2Value As Integer
    Dim textbox3Value As Integer
    Dim textbox4bValue As Integer
    Dim textbox5Value As Integer
    Dim textbox6Value As Integer
    Dim textbox7bValue As Integer
    Dim textbox8Value As Integer
    Dim textbox9Value As Integer
    ''' <summary>
    ''' clrcounter is 1 right after a clear tap has emptied the focused box, and a second clear tap
    ''' while it is still 1 empties all nine boxes. Any digit tap, and any box gaining the focus,
    ''' sets it back to 0. So the sheet-wide clear needs two clear taps in a row with nothing in
    ''' between.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' 1 while the save handler runs; save taps are ignored until it drops back to 0 at the end
    ''' or when the save fails.
    ''' </summary>
    Dim savecounter As Integer = 0
    ''' <summary>
    ''' The save handler sets both of these just before the inserts, and both go into all three
    ''' inserted rows.
    ''' </summary>
    Private user_name As String
    Private workout_date As Date

    'for saving numbers to database
    Private thisexercise As String
    ''' <summary>
    ''' Sheet row n maps to exSetn, exWeightn and exRepsn, and each triple becomes one inserted row.
    ''' The first triple comes from boxes 1, 2 and 3, the second from 4b, 5 and 6, and the third
    ''' from 7b, 8 and 9.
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

    'for auto filling
    Dim checkboxcounter As Integer = 0
    ''' <summary>
    ''' Holds the three lines of the last save read by autofill. These fields are not cleared
    ''' between calls.
    ''' </summary>
    Dim SET1 As Integer
    ''' <summary>
    ''' SET3, WEIGHT3 and REPS3 take the first row the reader returns, and SET1, WEIGHT1 and REPS1
    ''' take the third, so the sheet rows come back in the order they were saved.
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
    ''' Entry point that runs the message loop with a new instance of this form as the main window.
    ''' The loop ends when that form closes, and hiding it with Me.Hide, as the save handler does,
    ''' does not end the loop.
    ''' </summary>
    Shared Sub Main()
        Application.Run(New Front_Dumbbell_Raises_Sheet)
    End Sub

    ''' <summary>
    ''' Always ends with a fresh WorkoutWizard shown. If formTracker.frmWorkoutWizard already holds
    ''' one, that form is closed before the field is pointed at the new instance, so the field never
    ''' keeps a closed form after this runs.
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
    ''' Gives the first box the focus so digit taps have a target from the start, because the digit
    ''' handlers only change a box that holds the focus.
    ''' </summary>
    Private Sub Front_Dumbbell_Raises_Sheet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Keypad key 1 appends "1" to whichever of the nine boxes holds the focus and refreshes that
    ''' box's mirror. Only one control can hold the focus, so at most one of the nine blocks runs,
    ''' and if no box is focused the tap changes nothing. Setting clrcounter to 0 first means a
    ''' clear tap after a digit again clears only one box.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "1"

            ' The text is compared as a number, and once appending pushes it past 10000 the box
            ' restarts with just this digit. Example: "1000" then 1 gives "10001", which is over
            ' 10000, so the box becomes "1". "999" then 1 gives "9991", which is kept.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If
            ' The box text is converted to Integer implicitly. After the check above the value is
            ' at most 10000, so it fits.
            textbox1Value = TextBox1.Text

        End If


        ' Same steps for the weight box of row one, then the reps box. The later blocks repeat
        ' them for the other two rows.
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "1"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "1"
            End If
            textbox2Value = TextBox2.Text

        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "1"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "1"
            End If
            textbox3Value = TextBox3.Text

        End If


        ' Boxes 4b, 5 and 6 form the second row, filled with the same steps as the first.
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "1"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "1"
            End If
            textbox4bValue = TextBox4b.Text

        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "1"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "1"
            End If
            textbox5Value = TextBox5.Text

        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "1"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "1"
            End If
            textbox6Value = TextBox6.Text

        End If


        ' Boxes 7b, 8 and 9 form the third row.
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "1"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "1"
            End If
            textbox7bValue = TextBox7b.Text

        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "1"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "1"
            End If
            textbox8Value = TextBox8.Text

        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "1"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "1"
            End If
            textbox9Value = TextBox9.Text

        End If

    End Sub

    ''' <summary>
    ''' Key 2 works like key 1 with the digit "2". Example: "5000" then 2 gives "50002", which is
    ''' over 10000, so the box restarts at "2". "500" then 2 gives "5002", which stays.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "2"
            If (TextBox1.Text > 10000) Then
                TextBox1.Text = "2"
            End If
            textbox1Value = TextBox1.Text

        End If


        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "2"
            If (TextBox2.Text > 10000) Then
                TextBox2.Text = "2"
            End If
            textbox2Value = TextBox2.Text

        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "2"
            If (TextBox3.Text > 10000) Then
                TextBox3.Text = "2"
            End If
            textbox3Value = TextBox3.Text

        End If


        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "2"
            If (TextBox4b.Text > 10000) Then
                TextBox4b.Text = "2"
            End If
            textbox4bValue = TextBox4b.Text

        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "2"
            If (TextBox5.Text > 10000) Then
                TextBox5.Text = "2"
            End If
            textbox5Value = TextBox5.Text

        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "2"
            If (TextBox6.Text > 10000) Then
                TextBox6.Text = "2"
            End If
            textbox6Value = TextBox6.Text

        End If


        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "2"
            If (TextBox7b.Text > 10000) Then
                TextBox7b.Text = "2"
            End If
            textbox7bValue = TextBox7b.Text

        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "2"
            If (TextBox8.Text > 10000) Then
                TextBox8.Text = "2"
            End If
            textbox8Value = TextBox8.Text

        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "2"
            If (TextBox9.Text > 10000) Then
                TextBox9.Text = "2"
            End If
            textbox9Value = TextBox9.Text

        End If

    End Sub

    ''' <summary>
    ''' Key 3 works like key 1 with the digit "3". Example: "3333" then 3 gives "33333", which is
    ''' over 10000, so the box shows "3". "333" then 3 gives "3333", which is kept.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "3"
            If (TextBox1.Text > 10000) Then
                TextBox1.Text = "3"
            End If
            textbox1Value = TextBox1.Text

        End If


        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "3"
            If (TextBox2.Text > 10000) Then
                TextBox2.Text = "3"
            End If
            textbox2Value = TextBox2.Text

        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "3"
            If (TextBox3.Text > 10000) Then
                TextBox3.Text = "3"
            End If
            textbox3Value = TextBox3.Text

        End If


        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "3"
            If (TextBox4b.Text > 10000) Then
                TextBox4b.Text = "3"
            End If
            textbox4bValue = TextBox4b.Text

        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "3"
            If (TextBox5.Text > 10000) Then
                TextBox5.Text = "3"
            End If
            textbox5Value = TextBox5.Text

        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "3"
            If (TextBox6.Text > 10000) Then
                TextBox6.Text = "3"
            End If
            textbox6Value = TextBox6.Text

        End If


        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "3"
            If (TextBox7b.Text > 10000) Then
                TextBox7b.Text = "3"
            End If
            textbox7bValue = TextBox7b.Text

        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "3"
            If (TextBox8.Text > 10000) Then
                TextBox8.Text = "3"
            End If
            textbox8Value = TextBox8.Text

        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "3"
            If (TextBox9.Text > 10000) Then
                TextBox9.Text = "3"
            End If
            textbox9Value = TextBox9.Text

        End If

    End Sub

    ''' <summary>
    ''' Key 4 works like key 1 with the digit "4". On an empty box the concatenation gives "4", and
    ''' "10" then 4 gives "104".
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "4"
            If (TextBox1.Text > 10000) Then
                TextBox1.Text = "4"
            End If
            textbox1Value = TextBox1.Text

        End If


        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "4"
            If (TextBox2.Text > 10000) Then
                TextBox2.Text = "4"
            End If
            textbox2Value = TextBox2.Text

        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "4"
            If (TextBox3.Text > 10000) Then
                TextBox3.Text = "4"
            End If
            textbox3Value = TextBox3.Text

        End If


        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "4"
            If (TextBox4b.Text > 10000) Then
                TextBox4b.Text = "4"
            End If
            textbox4bValue = TextBox4b.Text

        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "4"
            If (TextBox5.Text > 10000) Then
                TextBox5.Text = "4"
            End If
            textbox5Value = TextBox5.Text

        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "4"
            If (TextBox6.Text > 10000) Then
                TextBox6.Text = "4"
            End If
            textbox6Value = TextBox6.Text

        End If


        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "4"
            If (TextBox7b.Text > 10000) Then
                TextBox7b.Text = "4"
            End If
            textbox7bValue = TextBox7b.Text

        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "4"
            If (TextBox8.Text > 10000) Then
                TextBox8.Text = "4"
            End If
            textbox8Value = TextBox8.Text

        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "4"
            If (TextBox9.Text > 10000) Then
                TextBox9.Text = "4"
            End If
            textbox9Value = TextBox9.Text

        End If
    End Sub

    ''' <summary>
    ''' Key 5 works like key 1 with the digit "5". Example: "1000" then 5 gives "10005", which is
    ''' over 10000, so a four-digit value can only take a fifth digit when the result stays at or
    ''' under 10000.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "5"
            If (TextBox1.Text > 10000) Then
                TextBox1.Text = "5"
            End If
            textbox1Value = TextBox1.Text

        End If


        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "5"
            If (TextBox2.Text > 10000) Then
                TextBox2.Text = "5"
            End If
            textbox2Value = TextBox2.Text

        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "5"
            If (TextBox3.Text > 10000) Then
                TextBox3.Text = "5"
            End If
            textbox3Value = TextBox3.Text

        End If


        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "5"
            If (TextBox4b.Text > 10000) Then
                TextBox4b.Text = "5"
            End If
            textbox4bValue = TextBox4b.Text

        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "5"
            If (TextBox5.Text > 10000) Then
                TextBox5.Text = "5"
            End If
            textbox5Value = TextBox5.Text

        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "5"
            If (TextBox6.Text > 10000) Then
                TextBox6.Text = "5"
            End If
            textbox6Value = TextBox6.Text

        End If


        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "5"
            If (TextBox7b.Text > 10000) Then
                TextBox7b.Text = "5"
            End If
            textbox7bValue = TextBox7b.Text

        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "5"
            If (TextBox8.Text > 10000) Then
                TextBox8.Text = "5"
            End If
            textbox8Value = TextBox8.Text

        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "5"
            If (TextBox9.Text > 10000) Then
                TextBox9.Text = "5"
            End If
            textbox9Value = TextBox9.Text

        End If
    End Sub

    ''' <summary>
    ''' Key 6 works like key 1 with the digit "6". Example: "2500" then 6 gives "25006", which is
    ''' over 10000, so the box restarts at "6".
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "6"
            If (TextBox1.Text > 10000) Then
                TextBox1.Text = "6"
            End If
            textbox1Value = TextBox1.Text

        End If


        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "6"
            If (TextBox2.Text > 10000) Then
                TextBox2.Text = "6"
            End If
            textbox2Value = TextBox2.Text

        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "6"
            If (TextBox3.Text > 10000) Then
                TextBox3.Text = "6"
            End If
            textbox3Value = TextBox3.Text

        End If


        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "6"
            If (TextBox4b.Text > 10000) Then
                TextBox4b.Text = "6"
            End If
            textbox4bValue = TextBox4b.Text

        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "6"
            If (TextBox5.Text > 10000) Then
                TextBox5.Text = "6"
            End If
            textbox5Value = TextBox5.Text

        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "6"
            If (TextBox6.Text > 10000) Then
                TextBox6.Text = "6"
            End If
            textbox6Value = TextBox6.Text

        End If


        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "6"
            If (TextBox7b.Text > 10000) Then
                TextBox7b.Text = "6"
            End If
            textbox7bValue = TextBox7b.Text

        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "6"
            If (TextBox8.Text > 10000) Then
                TextBox8.Text = "6"
            End If
            textbox8Value = TextBox8.Text

        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "6"
            If (TextBox9.Text > 10000) Then
                TextBox9.Text = "6"
            End If
            textbox9Value = TextBox9.Text

        End If
    End Sub

    ''' <summary>
    ''' Key 7 works like key 1 with the digit "7". Leading zeros stay in the text but not in the
    ''' mirror: "0" then 7 shows "07", and the mirror holds 7.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "7"
            If (TextBox1.Text > 10000) Then
                TextBox1.Text = "7"
            End If
            textbox1Value = TextBox1.Text

        End If


        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "7"
            If (TextBox2.Text > 10000) Then
                TextBox2.Text = "7"
            End If
            textbox2Value = TextBox2.Text

        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "7"
            If (TextBox3.Text > 10000) Then
                TextBox3.Text = "7"
            End If
            textbox3Value = TextBox3.Text

        End If


        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "7"
            If (TextBox4b.Text > 10000) Then
                TextBox4b.Text = "7"
            End If
            textbox4bValue = TextBox4b.Text

        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "7"
            If (TextBox5.Text > 10000) Then
                TextBox5.Text = "7"
            End If
            textbox5Value = TextBox5.Text

        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "7"
            If (TextBox6.Text > 10000) Then
                TextBox6.Text = "7"
            End If
            textbox6Value = TextBox6.Text

        End If


        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "7"
            If (TextBox7b.Text > 10000) Then
                TextBox7b.Text = "7"
            End If
            textbox7bValue = TextBox7b.Text

        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "7"
            If (TextBox8.Text > 10000) Then
                TextBox8.Text = "7"
            End If
            textbox8Value = TextBox8.Text

        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "7"
            If (TextBox9.Text > 10000) Then
                TextBox9.Text = "7"
            End If
            textbox9Value = TextBox9.Text

        End If
    End Sub

    ''' <summary>
    ''' Key 8 works like key 1 with the digit "8". Example: "80" then 8 gives "808", which is kept;
    ''' "8080" then 8 gives "80808", so the box restarts at "8".
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "8"
            If (TextBox1.Text > 10000) Then
                TextBox1.Text = "8"
            End If
            textbox1Value = TextBox1.Text

        End If


        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "8"
            If (TextBox2.Text > 10000) Then
                TextBox2.Text = "8"
            End If
            textbox2Value = TextBox2.Text

        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "8"
            If (TextBox3.Text > 10000) Then
                TextBox3.Text = "8"
            End If
            textbox3Value = TextBox3.Text

        End If


        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "8"
            If (TextBox4b.Text > 10000) Then
                TextBox4b.Text = "8"
            End If
            textbox4bValue = TextBox4b.Text

        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "8"
            If (TextBox5.Text > 10000) Then
                TextBox5.Text = "8"
            End If
            textbox5Value = TextBox5.Text

        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "8"
            If (TextBox6.Text > 10000) Then
                TextBox6.Text = "8"
            End If
            textbox6Value = TextBox6.Text

        End If


        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "8"
            If (TextBox7b.Text > 10000) Then
                TextBox7b.Text = "8"
            End If
            textbox7bValue = TextBox7b.Text

        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "8"
            If (TextBox8.Text > 10000) Then
                TextBox8.Text = "8"
            End If
            textbox8Value = TextBox8.Text

        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "8"
            If (TextBox9.Text > 10000) Then
                TextBox9.Text = "8"
            End If
            textbox9Value = TextBox9.Text

        End If
    End Sub

    ''' <summary>
    ''' Key 9 works like key 1 with the digit "9". Example: "9999" then 9 gives "99999", which is
    ''' over 10000, so the box restarts at "9".
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "9"
            If (TextBox1.Text > 10000) Then
                TextBox1.Text = "9"
            End If
            textbox1Value = TextBox1.Text

        End If


        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "9"
            If (TextBox2.Text > 10000) Then
                TextBox2.Text = "9"
            End If
            textbox2Value = TextBox2.Text

        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "9"
            If (TextBox3.Text > 10000) Then
                TextBox3.Text = "9"
            End If
            textbox3Value = TextBox3.Text

        End If


        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "9"
            If (TextBox4b.Text > 10000) Then
                TextBox4b.Text = "9"
            End If
            textbox4bValue = TextBox4b.Text

        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "9"
            If (TextBox5.Text > 10000) Then
                TextBox5.Text = "9"
            End If
            textbox5Value = TextBox5.Text

        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "9"
            If (TextBox6.Text > 10000) Then
                TextBox6.Text = "9"
            End If
            textbox6Value = TextBox6.Text

        End If


        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "9"
            If (TextBox7b.Text > 10000) Then
                TextBox7b.Text = "9"
            End If
            textbox7bValue = TextBox7b.Text

        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "9"
            If (TextBox8.Text > 10000) Then
                TextBox8.Text = "9"
            End If
            textbox8Value = TextBox8.Text

        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "9"
            If (TextBox9.Text > 10000) Then
                TextBox9.Text = "9"
            End If
            textbox9Value = TextBox9.Text

        End If
    End Sub

    ''' <summary>
    ''' Key 0 works like key 1 with the digit "0". On an empty box it gives "0". "1000" then 0 gives
    ''' "10000", which is not over 10000 and stays, the largest value taps can build. A further 0
    ''' gives "100000", and the box restarts at "0".
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "0"
            If (TextBox1.Text > 10000) Then
                TextBox1.Text = "0"
            End If
            textbox1Value = TextBox1.Text

        End If


        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "0"
            If (TextBox2.Text > 10000) Then
                TextBox2.Text = "0"
            End If
            textbox2Value = TextBox2.Text

        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "0"
            If (TextBox3.Text > 10000) Then
                TextBox3.Text = "0"
            End If
            textbox3Value = TextBox3.Text

        End If


        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "0"
            If (TextBox4b.Text > 10000) Then
                TextBox4b.Text = "0"
            End If
            textbox4bValue = TextBox4b.Text

        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "0"
            If (TextBox5.Text > 10000) Then
                TextBox5.Text = "0"
            End If
            textbox5Value = TextBox5.Text

        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "0"
            If (TextBox6.Text > 10000) Then
                TextBox6.Text = "0"
            End If
            textbox6Value = TextBox6.Text

        End If


        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "0"
            If (TextBox7b.Text > 10000) Then
                TextBox7b.Text = "0"
            End If
            textbox7bValue = TextBox7b.Text

        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "0"
            If (TextBox8.Text > 10000) Then
                TextBox8.Text = "0"
            End If
            textbox8Value = TextBox8.Text

        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "0"
            If (TextBox9.Text > 10000) Then
                TextBox9.Text = "0"
            End If
            textbox9Value = TextBox9.Text

        End If
    End Sub

    ''' <summary>
    ''' Clear key. The first tap empties only the focused box and arms clrcounter. A second tap with
    ''' no digit tap or focus change in between empties all nine boxes and sends the focus back to
    ''' TextBox1.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        ' Sheet-wide clear, reached only when the previous tap was also a clear tap.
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
            ' If TextBox1 takes the focus here, the first check below finds it focused, empties it
            ' again and sets clrcounter back to 1. Another clear tap then wipes the whole sheet
            ' again.
            TextBox1.Focus()
        End If

        ' Single-box clear: empties the focused box and arms the sheet-wide clear for the next
        ' tap. With no box focused, none of these blocks runs.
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
    ''' Moving into a box disarms the sheet-wide clear, so two clear taps only wipe everything when
    ''' no box changes between them.
    ''' </summary>
    Private Sub TextBox1_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        clrcounter = 0
    End Sub

    Private Sub TextBox2_focused(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus
        clrcounter = 0
    End Sub

    ''' <summary>
    ''' The Handles clause binds this method to TextBox3.GotFocus, and the method's name plays no
    ''' part in that.
    ''' </summary>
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
    ''' Enter key: moves the focus one box onward in the order 1, 2, 3, 4b, 5, 6, 7b, 8, 9 and from
    ''' 9 back to 1, so the sheet fills row by row as set, weight and reps.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        Dim enter As Integer = 0

        ' The enter flag is needed because each Focus call changes which box the later checks see
        ' as focused. Without it, focusing TextBox2 here would make the next check move on to
        ' TextBox3, and so on down the chain.
        If TextBox1.Focused = True And enter = 0 Then
            TextBox2.Focus()
            enter = 1
        End If

        If TextBox2.Focused = True And enter = 0 Then
            TextBox3.Focus()
            enter = 1
        End If

        If TextBox3.Focused = True And enter = 0 Then
            TextBox4b.Focus()
            enter = 1
        End If

        If TextBox4b.Focused = True And enter = 0 Then
            TextBox5.Focus()
            enter = 1
        End If

        If TextBox5.Focused = True And enter = 0 Then
            TextBox6.Focus()
            enter = 1
        End If

        If TextBox6.Focused = True And enter = 0 Then
            TextBox7b.Focus()
            enter = 1
        End If

        If TextBox7b.Focused = True And enter = 0 Then
            TextBox8.Focus()
            enter = 1
        End If

        If TextBox8.Focused = True And enter = 0 Then
            TextBox9.Focus()
            enter = 1
        End If

        ' TextBox9 wraps to TextBox1. The flag keeps a tap that began on TextBox8 from reaching
        ' this check and wrapping further.
        If TextBox9.Focused = True And enter = 0 Then
            TextBox1.Focus()
            enter = 1
        End If
    End Sub

    ''' <summary>
    ''' Saves all three rows as three inserts into workout_ppc, then asks whether more sets follow
    ''' and clears the sheet either way. A failed save is reported and the sheet kept.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click

        ' Set here and cleared at the very end or when the save fails, so a second tap on save
        ' does nothing while this handler is still running.
        If savecounter = 0 Then
            savecounter = 1

            ' Blank boxes are written as "0" so the Integer conversions below don't fail on an
            ' empty string. A row left blank is therefore saved as set 0, weight 0, reps 0, which
            ' autofill later shows as empty boxes.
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
            ' Every box is read again, so the stored values match what the sheet shows even when a
            ' mirror is stale. Autofill, for example, fills the boxes without touching the
            ' mirrors.
            textbox1Value = TextBox1.Text
            textbox2Value = TextBox2.Text
            textbox3Value = TextBox3.Text
            textbox4bValue = TextBox4b.Text
            textbox5Value = TextBox5.Text
            textbox6Value = TextBox6.Text
            textbox7bValue = TextBox7b.Text
            textbox8Value = TextBox8.Text
            textbox9Value = TextBox9.Text

            '*** for saving numbers to database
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

            'get current date
            workout_date = Date.Today

            Dim result As MsgBoxResult
            'write all appropritate variables to correct table
            Dim thisdate As Date = workout_date
            user_name = "xxx"
            ' This string is the key autofill filters on. It must match the one set in autofill
            ' exactly, or autofill finds none of these rows.
            thisexercise = "Front Dumbbell Raises"

            ' Declared outside the Try so the Finally block can reach it.
            Dim myConnection As SqlCeConnection = Nothing
            Try
                ' Create the connection.
                myConnection = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")

                ' Create three commands.
                Dim myCommand As SqlCeCommand = myConnection.CreateCommand()
                ' One command per sheet row, each with its own parameter collection. They run in
                ' the order row one, row two, row three, and autofill relies on that insertion
                ' order to put each row back in place.
                Dim mySetCommand As SqlCeCommand = myConnection.CreateCommand()
                Dim myCommand2 As SqlCeCommand = myConnection.CreateCommand()

                ' Prepare the command.
                myCommand.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"

                ' Add parameters to the command parameter collection.
                myCommand.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                ' SQL Server Compact binds the ? markers by position, so these Add calls must stay
                ' in the same order as the column list in the statement. The names only serve to
                ' set the values below.
                myCommand.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                myCommand.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                myCommand.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                myCommand.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                myCommand.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                ' Set the parameter values.
                myCommand.Parameters("user_name").Value = user_name
                ' Date.Today carries no time of day, so every save on the same day writes the same
                ' date. Autofill then tells that day's saves apart by row order.
                myCommand.Parameters("date").Value = workout_date
                myCommand.Parameters("exercise").Value = thisexercise
                ' Row one of the sheet: boxes 1, 2 and 3.
                myCommand.Parameters("set_number").Value = exSet1
                myCommand.Parameters("weight").Value = exWeight1
                myCommand.Parameters("reps").Value = exReps1

                ' Open the connection.
                myConnection.Open()

                ' Runs the first insert on the connection just opened. The second and third
                ' commands reuse that same open connection.
                myCommand.ExecuteNonQuery()

                ' Prepare the command.
                mySetCommand.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"

                ' Add parameters to the command parameter collection
                mySetCommand.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                mySetCommand.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                mySetCommand.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                mySetCommand.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                mySetCommand.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                mySetCommand.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                ' Set the parameter values.
                mySetCommand.Parameters("user_name").Value = user_name
                mySetCommand.Parameters("date").Value = workout_date
                mySetCommand.Parameters("exercise").Value = thisexercise
                ' Row two of the sheet: boxes 4b, 5 and 6.
                mySetCommand.Parameters("set_number").Value = exSet2
                mySetCommand.Parameters("weight").Value = exWeight2
                mySetCommand.Parameters("reps").Value = exReps2

                ' No transaction wraps the three inserts. If this insert or the next one fails,
                ' the rows already inserted stay in the table while the user is told the sets
                ' could not be saved.
                mySetCommand.ExecuteNonQuery()

                ' Prepare the command.
                myCommand2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"

                ' Add parameters to the command parameter collection
                myCommand2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                myCommand2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                myCommand2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                myCommand2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                myCommand2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                myCommand2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                ' Set the parameter values.
                myCommand2.Parameters("user_name").Value = user_name
                myCommand2.Parameters("date").Value = workout_date
                myCommand2.Parameters("exercise").Value = thisexercise
                ' Row three of the sheet: boxes 7b, 8 and 9.
                myCommand2.Parameters("set_number").Value = exSet3
                myCommand2.Parameters("weight").Value = exWeight3
                myCommand2.Parameters("reps").Value = exReps3

                myCommand2.ExecuteNonQuery()

            Catch ex As SqlCeException
                ' Only SqlCeException is caught here. The boxes keep what they showed, with blanks
                ' now reading 0, so the user can tap save again. The Finally block still runs
                ' before Exit Sub leaves the handler.
                MsgBox("Your " & thisexercise & " sets could not be saved. " & ex.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                savecounter = 0
                Exit Sub
            Finally
                ' Closes the connection after a success or a caught failure. The state check skips
                ' Close when Open was never reached.
                If myConnection.State = System.Data.ConnectionState.Open Then
                    myConnection.Close()
                End If
            End Try

            'ask the user if he wants to add more sets for this exercise
            result = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")
            ' Yes and No both clear all nine boxes and mirrors and differ only in what follows.
            ' Yes keeps the form and focuses TextBox1 for the next three sets, while No hides the
            ' form.
            If result = MsgBoxResult.Yes Then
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
                ' checkboxcounter is 1, so that handler takes its clearing branch and resets the
                ' counter to 0, ready for the next autofill. If the box was already unchecked, no
                ' event is raised and the counter keeps its value.
                CheckBox1.CheckState = CheckState.Unchecked
                TextBox1.Focus()
            End If
            If result = MsgBoxResult.No Then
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
                ' Hide keeps this instance and its field values alive; it does not close the form.
                Me.Hide()
            End If
            ' Reached after either answer, and it enables the save key again.
            savecounter = 0
        End If

    End Sub

    ''' <summary>
    ''' The checkbox toggles by counting its own change events rather than reading its state. A
    ''' change while the counter is 0 runs autofill, and the next change clears the sheet. Any code
    ''' that changes CheckBox1 also advances this toggle, as the save handler does when it unchecks
    ''' the box.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        If checkboxcounter = 0 Then
            autofill()
            ' Set only after autofill returns, so if autofill throws, the counter stays 0 and the
            ' next change tries autofill again.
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
            ' Puts the cursor back on the first box after the clear, as the other clears do.
            TextBox1.Focus()
            checkboxcounter = 0
        End If
    End Sub

    ''' <summary>
    ''' Fills the sheet from the last save's rows for this exercise. It uses only the first three
    ''' rows read.
    ''' </summary>
    Sub autofill()
        'fills in the sheet with the last set for this exercise
        Dim myCommand As SqlCeCommand
        Dim myConnection As SqlCeConnection
        Dim myReader As SqlCeDataReader
        ' counter numbers the rows read for the newest date, starting at 1. It ends one past the
        ' number of rows taken, so it stays 1 when the query returns nothing.
        Dim counter As Integer = 1
        ' Date of the first row read. Reading stops at the first later row whose date differs.
        Dim lastdate As Date
        'fixes exercise to this worksheets exercise
        thisexercise = "Front Dumbbell Raises"
        ' Only the boxes are emptied here; the textbox mirrors keep their old values.
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""
        ' Zeroed so that a date with fewer than three rows leaves the unread sheet rows at 0,
        ' which the display step below turns into empty boxes.
        SET1 = 0 : WEIGHT1 = 0 : REPS1 = 0
        SET2 = 0 : WEIGHT2 = 0 : REPS2 = 0
        SET3 = 0 : WEIGHT3 = 0 : REPS3 = 0

        ' Opened without a Try, so an error opening the file or running the query leaves this
        ' method by exception, with the boxes already emptied above.
        myConnection = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        myConnection.Open()

        Dim sql As String
        ' Newest date comes first; within a date, the newest row comes first, so the last save
        ' is read third line first. Rows saved from blank lines, (0,0,0), are read too. Example:
        ' one save with only set 1 filled puts (1,w,r) in row one of the sheet.
        sql = "SELECT date,set_number,weight,reps " & _
          "FROM workout_ppc " & _
          "WHERE "
        ' The exercise name is bound to this ? marker through the parameter added below, not
        ' pasted into the SQL text.
        sql = sql & "(exercise = ?"
        sql = sql & ") " & " ORDER BY date DESC,exercise_id DESC"
        myCommand = New SqlCeCommand(sql, myConnection)
        myCommand.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        myCommand.Parameters("exercise").Value = thisexercise

        myReader = myCommand.ExecuteReader()

        ' If the newest date has fewer than three rows, the remaining sheet rows stay
        ' blank.
        Do While myReader.Read()       'some rows in database are returned between 1 and 3
            If counter = 1 Then lastdate = CDate(myReader("date"))
            ' Rows of older dates are never used, so only the newest date's entries can fill the
            ' sheet.
            If CDate(myReader("date")) <> lastdate Then Exit Do
            ' The first row read, the newest, goes to row three and the third goes to row one,
            ' reversing the read order. Example: a save of (1,20,10), (2,20,8), (3,20,6) is read
            ' back as sets 3, 2, 1. Counter 1 fills SET3 = 3, counter 2 fills SET2 = 2 and counter
            ' 3 fills SET1 = 1, so the sheet looks as it did when saved.
            If counter = 3 Then
                SET1 = myReader("set_number")       'set 1
                WEIGHT1 = myReader("weight")        'w 1
                REPS1 = myReader("reps")            'r 1
            ElseIf counter = 2 Then
                SET2 = myReader("set_number")       'set 2
                WEIGHT2 = myReader("weight")        'w 2
                REPS2 = myReader("reps")            'r 2
            ElseIf counter = 1 Then
                SET3 = myReader("set_number")       'set 3
                WEIGHT3 = myReader("weight")        'w 3
                REPS3 = myReader("reps")            'r 3
            End If
            ' From counter 4 on, further rows of the same date fall through every branch and are
            ' skipped. The loop keeps reading them until the date changes or the rows run out.
            counter += 1
        Loop
        myReader.Close()

        myConnection.Close()
        ' Shows when no row was read. The boxes are still filled below.
        If counter = 1 Then
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
        End If
        ' The Integer becomes text and is then compared as a number, so a stored 0, including a
        ' row saved from blank boxes, shows as an empty box. Example: SET1 = 0 gives "0", which
        ' equals 0, so TextBox1 is emptied, while WEIGHT1 = 20 stays "20".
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
        ' Row two of the sheet comes from the second row read.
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
        ' Row three of the sheet comes from the first row read, the newest of that date.
        TextBox7b.Text = SET3
        If TextBox7b.Text = 0 Then
            TextBox7b.Text = ""
        End If
        TextBox8.Text = WEIGHT3
        If TextBox8.Text = 0 Then
            TextBox8.Text = ""
        End If
        ' After this, no mirror or counter has changed, so a save right after autofill stores
        ' exactly the values shown.
        TextBox9.Text = REPS3
        If TextBox9.Text = 0 Then
            TextBox9.Text = ""
        End If
    End Sub

End Class
