' Records three sets of one exercise through an on-screen keypad of picture boxes and stores them
' in a local SQL Server Compact table. Digit keys append to whichever of nine text boxes has
' focus, a next key moves focus forward, and a clear key empties one box or, pressed twice, all.
' The save key inserts one row per set, then asks whether more sets follow and either clears the
' sheet or hides the form. Ticking the check box loads the newest day's saved sets through
' autofill, and unticking clears them. Three counter fields carry state between these handlers.
Partial Public Class Dumbbell_Upright_Rows_Sheet

    ''' <summary>
    ''' Integer copies of the nine boxes, read across the screen as set number, weight and reps for
    ''' set 1, then set 2, then set 3. The digit handlers keep their copy between 0 and 10000, and
    ''' the clear key, the save prompt and the untick branch set a copy to 0 when they empty its
    ''' box. The save handler re-reads all nine from the box text, so the text is what gets stored.
    ''' </summary>
    Dim textbox1Value, textbox2Value, textbox3Value, textbox4bValue, textbox5Value As Integer
    Dim textbox6Value, textbox7bValue, textbox8Value, textbox9Value As Integer
    ''' <summary>
    ''' Clear-key state. 1 means the last clear press emptied the focused box and nothing has been
    ''' typed or focused since, so the next clear press empties all nine boxes. Every digit press
    ''' and every GotFocus handler put it back to 0.
    ''' </summary>
    Dim clrcounter As Integer = 0
    Dim savecounter As Integer = 0
    ''' <summary>
    ''' User name, day and exercise text written into each of the three rows one save inserts.
    ''' </summary>
    Dim user_name As String
    Dim workout_date As Date
    ''' <summary>
    ''' Set to the same exercise text by the save handler and by autofill.
    ''' </summary>
    Dim thisexercise As String
    ''' <summary>
    ''' Values bound to the three inserts, one row per set: set 1 comes from boxes 1 to 3, set 2
    ''' from 4b, 5 and 6, set 3 from 7b, 8 and 9, each as set number, weight and reps.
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
    ''' Check box state: 0 means the next CheckStateChanged runs autofill, 1 means it empties the
    ''' boxes. It alternates on each event, so it matches the ticked state as long as every change
    ''' raises the event, including the untick done after a save.
    ''' </summary>
    Dim checkboxcounter As Integer = 0
    ''' <summary>
    ''' Values autofill reads from the newest date's rows before writing them into the boxes. They
    ''' restart at 0 on each load, and a 0 is shown as an empty box.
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
    ''' InitializeComponent creates the boxes, picture boxes, check box and menu item that every
    ''' handler below uses, so none of them can be touched before it runs.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Runs this sheet as the main form. The message loop ends when this form closes; hiding it, as
    ''' the save prompt's No answer does, leaves the application running.
    ''' </summary>
    Shared Sub Main()
        Application.Run(New Dumbbell_Upright_Rows_Sheet())
    End Sub

    ''' <summary>
    ''' Opens a workout wizard window. An existing wizard held in the shared formTracker slot is
    ''' closed before a new one takes its place, so repeated clicks of this item do not leave
    ''' earlier wizards open from this path.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New WorkoutWizard()
        Else
            ' Close runs before the reference is replaced, so the old wizard's window is not left
            ' open once the slot points at the new one.
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New WorkoutWizard
        End If

        formTracker.frmWorkoutWizard.Show()
    End Sub

    ''' <summary>
    ''' Starts with focus on the first box because every keypad handler acts on the focused box;
    ''' with no box focused, digit and next presses change nothing.
    ''' </summary>
    Private Sub Dumbbell_Upright_Rows_Sheet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Digit 1 key. The keypad works because clicking a picture box does not take focus from the
    ''' text box, and only one control holds focus, so at most one block below runs: the one for the
    ''' box being typed into. Resetting clrcounter means a clear press after typing empties only
    ''' that box.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        clrcounter = 0

        'inputs 1 on whichever text box is selected  

        If TextBox1.Focused = True Then
            ' The text is compared with 10000 as a number. When the appended digit pushes it over,
            ' the box restarts with that digit alone. Example: "1000" becomes "10001", over the
            ' limit, so the box shows "1". An empty box simply becomes "1".
            TextBox1.Text = TextBox1.Text + "1"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If
            ' Taken after the limit check, so the copy is at most 10000. Leading zeros vanish in
            ' the copy only: a box showing "01" gives 1.
            textbox1Value = TextBox1.Text
        End If

        ' Same three steps for the set 1 weight box; the blocks that follow repeat them for each
        ' remaining box in screen order.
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

        ' Box 4b starts set 2, whose row uses this value as its set number.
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

        ' Box 7b starts set 3, the set autofill fills from the newest row.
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
    ''' Digit 2 key, same steps as the digit 1 key. Example: "5000" becomes "50002", over 10000, so
    ''' the box restarts as "2"; "999" becomes "9992" and stays.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0

        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "2"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "2"
            End If
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "2"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "2"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "2"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "2"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "2"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "2"
            End If
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "2"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "2"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "2"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "2"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "2"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "2"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "2"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "2"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "2"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "2"
            End If
            textbox9Value = TextBox9.Text
        End If

    End Sub

    ''' <summary>
    ''' Digit 3 key, same steps. Example: "100" becomes "1003", within the limit, so both the box
    ''' and its copy hold 1003.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0

        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "3"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "3"
            End If
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "3"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "3"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "3"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "3"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "3"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "3"
            End If
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "3"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "3"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "3"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "3"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "3"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "3"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "3"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "3"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "3"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "3"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit 4 key, same steps. For digits 1 to 9, any text worth 1000 or more gains a fifth digit
    ''' worth at least 10001 and resets: "2500" gives "25004", so the box shows "4". Text with a
    ''' leading zero, such as "0250", gives "02504", worth 2504, and stays.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0

        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "4"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "4"
            End If
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "4"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "4"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "4"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "4"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "4"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "4"
            End If
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "4"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "4"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "4"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "4"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "4"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "4"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "4"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "4"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "4"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "4"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit 5 key, same steps. Example: an empty box gets "5"; a second press gives "55" with copy
    ''' 55.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0

        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "5"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "5"
            End If
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "5"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "5"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "5"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "5"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "5"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "5"
            End If
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "5"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "5"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "5"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "5"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "5"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "5"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "5"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "5"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "5"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "5"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit 6 key, same steps. Example: a weight box holding "12" becomes "126", copy 126.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0

        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "6"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "6"
            End If
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "6"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "6"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "6"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "6"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "6"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "6"
            End If
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "6"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "6"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "6"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "6"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "6"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "6"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "6"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "6"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "6"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "6"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit 7 key, same steps. Example: "9999" becomes "99997", over 10000, so the box shows "7"
    ''' and its copy is 7.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0

        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "7"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "7"
            End If
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "7"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "7"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "7"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "7"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "7"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "7"
            End If
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "7"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "7"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "7"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "7"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "7"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "7"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "7"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "7"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "7"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "7"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit 8 key, same steps. The clrcounter reset matters here as in every digit key: clear,
    ''' then 8, then clear empties only the focused box, because the 8 press broke the pair of clear
    ''' presses.
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0

        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "8"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "8"
            End If
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "8"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "8"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "8"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "8"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "8"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "8"
            End If
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "8"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "8"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "8"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "8"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "8"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "8"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "8"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "8"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "8"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "8"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit 9 key, same steps. Example: a reps box holding "1" becomes "19", copy 19.
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0

        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "9"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "9"
            End If
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "9"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "9"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "9"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "9"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "9"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "9"
            End If
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "9"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "9"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "9"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "9"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "9"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "9"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "9"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "9"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "9"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "9"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Digit 0 key, same steps. Here the limit is reachable exactly: "1000" becomes "10000", not
    ''' above it, so it stays. Pressing 0 again gives "100000" and the box restarts as "0". An empty
    ''' box becomes "0", copy 0.
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0

        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "0"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "0"
            End If
            textbox1Value = TextBox1.Text
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "0"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "0"
            End If
            textbox2Value = TextBox2.Text
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "0"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "0"
            End If
            textbox3Value = TextBox3.Text
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "0"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "0"
            End If
            textbox4bValue = TextBox4b.Text
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "0"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "0"
            End If
            textbox5Value = TextBox5.Text
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "0"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "0"
            End If
            textbox6Value = TextBox6.Text
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "0"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "0"
            End If
            textbox7bValue = TextBox7b.Text
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "0"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "0"
            End If
            textbox8Value = TextBox8.Text
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "0"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "0"
            End If
            textbox9Value = TextBox9.Text
        End If
    End Sub

    ''' <summary>
    ''' Clear key with two stages. A first press empties only the focused box and sets clrcounter to
    ''' 1. A second press, with no digit press or focus change between, finds 1 and empties all nine
    ''' boxes and copies, then sends focus to the first box.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click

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
            ' When the first box takes focus here, its block below also runs in this same call,
            ' empties it again and sets clrcounter back to 1, so a third press in a row empties
            ' all boxes once more.
            TextBox1.Focus()
        End If

        'erases the lower value and makes the textbox ready to accept an input  

        If TextBox1.Focused = True Then
            ' Only the focused box is emptied. With none of the nine focused, this part clears
            ' nothing and leaves clrcounter as it is.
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
    ''' Moving to any box cancels a pending clear-all. Example: a clear press in box 2, then a tap
    ''' on box 5 and a clear press there, empties only box 5.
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
    ''' Next key: moves focus one box forward in the order 1, 2, 3, 4b, 5, 6, 7b, 8, 9, wrapping
    ''' from 9 to 1. With no box focused it does nothing.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        Dim i As Integer = 0
        ' Each Focus call changes which box reports Focused, so later tests would see the new box
        ' and move again. i records that one move was made. Without it, a press in box 1 would
        ' pass focus through every box and end back on box 1.
        If TextBox1.Focused = True And i = 0 Then
            TextBox2.Focus()
            i = 1
        End If

        If TextBox2.Focused = True And i = 0 Then
            TextBox3.Focus()
            i = 1
        End If

        If TextBox3.Focused = True And i = 0 Then
            TextBox4b.Focus()
            i = 1
        End If

        If TextBox4b.Focused = True And i = 0 Then
            TextBox5.Focus()
            i = 1
        End If

        If TextBox5.Focused = True And i = 0 Then
            TextBox6.Focus()
            i = 1
        End If

        If TextBox6.Focused = True And i = 0 Then
            TextBox7b.Focus()
            i = 1
        End If

        If TextBox7b.Focused = True And i = 0 Then
            TextBox8.Focus()
            i = 1
        End If

        If TextBox8.Focused = True And i = 0 Then
            TextBox9.Focus()
            i = 1
        End If

        If TextBox9.Focused = True And i = 0 Then
            TextBox1.Focus()
            i = 1
        End If

    End Sub

    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        ' savecounter stops a second save from starting while one is still in progress, including
        ' the wait on the prompt below. It goes back to 0 after the prompt is answered or when the
        ' save fails.
        If savecounter = 0 Then
            savecounter = 1

            ' Holds the answer to the prompt shown after all three inserts succeed.
            Dim ask As MsgBoxResult

            'sets the textboxes values to zerso if theyv3e empty

            If TextBox1.Text = "" Then
                ' An empty box is written back as "0" on screen so the conversion below gets a
                ' number. A blank set is therefore stored as a row of zeros, and the zeros stay
                ' visible if the save then fails.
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

            ' Read after the empties became "0", so each copy equals the number on screen when the
            ' insert runs.
            textbox1Value = TextBox1.Text
            textbox2Value = TextBox2.Text
            textbox3Value = TextBox3.Text
            textbox4bValue = TextBox4b.Text
            textbox5Value = TextBox5.Text
            textbox6Value = TextBox6.Text
            textbox7bValue = TextBox7b.Text
            textbox8Value = TextBox8.Text
            textbox9Value = TextBox9.Text

            ' Example: boxes 1, 2 and 3 showing 1, 20 and 10 make the first insert store
            ' set_number 1, weight 20, reps 10.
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


            ' Date.Today carries no time of day, so every save made on one day has the same date
            ' value. autofill orders by that date, then by exercise_id.
            workout_date = Date.Today

            user_name = "xxx"
            ' This text must equal the one autofill searches for, because autofill selects rows by
            ' an equality test on the exercise column.
            thisexercise = "Dumbbell Upright Rows"

            Dim thedate As Date = workout_date

            ' Declared before the Try so the Finally block can reach it.
            Dim t As System.Data.SqlServerCe.SqlCeConnection = Nothing
            Try
                ' Same database file that autofill opens, so rows written here are the ones it
                ' reads back.
                t = New System.Data.SqlServerCe.SqlCeConnection( _
                        "Data Source =\My Documents\pww_dbase.sdf")
                ' One command per set, executed in the order set 1, set 2, set 3. autofill relies
                ' on that order when it treats the newest row as set 3.
                Dim c As System.Data.SqlServerCe.SqlCeCommand = _
                  t.CreateCommand()
                Dim c2 As System.Data.SqlServerCe.SqlCeCommand = _
                 t.CreateCommand()
                Dim c3 As System.Data.SqlServerCe.SqlCeCommand = _
                t.CreateCommand()

                ' The ? markers are positional: values bind in the order the parameters are added,
                ' so the six Add calls must follow the column list. The names serve only to set
                ' values below.
                c.CommandText = _
                    "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                ' Sizes 30 and 35 bound the user name and exercise texts; both texts set above
                ' fit.
                c.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter( _
                 "user_name", System.Data.SqlDbType.NChar, 30))
                c.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter( _
                 "date", System.Data.SqlDbType.DateTime))
                c.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter( _
                 "exercise", System.Data.SqlDbType.NChar, 35))
                c.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter( _
                 "set_number", System.Data.SqlDbType.Int))
                c.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter( _
                 "weight", System.Data.SqlDbType.Int))
                c.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter( _
                 "reps", System.Data.SqlDbType.Int))

                c.Parameters("user_name").Value = user_name
                ' The same date goes into all three rows, which lets autofill take them together
                ' as the newest date.
                c.Parameters("date").Value = workout_date
                c.Parameters("exercise").Value = thisexercise
                ' Set 1 row: the first insert gets the values from boxes 1 to 3.
                c.Parameters("set_number").Value = exSet1
                c.Parameters("weight").Value = exWeight1
                c.Parameters("reps").Value = exReps1

                ' The connection opens only here, after the first command is ready; c2 and c3 run
                ' on it while it stays open.
                t.Open()
                ' Each insert is committed on its own, with no transaction around the three, so if
                ' the second or third fails the earlier rows of this save stay in the table.
                c.ExecuteNonQuery()


                c2.CommandText = _
                  "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                c2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter( _
                  "user_name", System.Data.SqlDbType.NChar, 30))
                c2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter( _
                  "date", System.Data.SqlDbType.DateTime))
                c2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter( _
                  "exercise", System.Data.SqlDbType.NChar, 35))
                c2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter( _
                  "set_number", System.Data.SqlDbType.Int))
                c2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter( _
                  "weight", System.Data.SqlDbType.Int))
                c2.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter( _
                  "reps", System.Data.SqlDbType.Int))

                c2.Parameters("user_name").Value = user_name
                c2.Parameters("date").Value = workout_date
                c2.Parameters("exercise").Value = thisexercise
                c2.Parameters("set_number").Value = exSet2
                c2.Parameters("weight").Value = exWeight2
                c2.Parameters("reps").Value = exReps2

                ' Second row: set 2, same user, date and exercise as the first.
                c2.ExecuteNonQuery()

                c3.CommandText = _
                    "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                c3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter( _
                "user_name", System.Data.SqlDbType.NChar, 30))
                c3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter( _
                 "date", System.Data.SqlDbType.DateTime))
                c3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter( _
                 "exercise", System.Data.SqlDbType.NChar, 35))
                c3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter( _
                 "set_number", System.Data.SqlDbType.Int))
                c3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter( _
                 "weight", System.Data.SqlDbType.Int))
                c3.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter( _
                 "reps", System.Data.SqlDbType.Int))

                c3.Parameters("user_name").Value = user_name
                c3.Parameters("date").Value = workout_date
                c3.Parameters("exercise").Value = thisexercise
                c3.Parameters("set_number").Value = exSet3
                c3.Parameters("weight").Value = exWeight3
                c3.Parameters("reps").Value = exReps3

                ' Third row: set 3, the last one inserted, which makes it the newest row of this
                ' save.
                c3.ExecuteNonQuery()


            Catch exception As System.Data.SqlServerCe.SqlCeException
                ' Only SqlCeException is caught. The message includes the database error text,
                ' savecounter returns to 0 so the save key works again, and Exit Sub skips the
                ' prompt, leaving the entered values on screen for another attempt.
                MsgBox("Your " + thisexercise + " sets could not be saved. " + exception.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                savecounter = 0
                Exit Sub
            Finally
                ' Runs after success and also on the Exit Sub path from the Catch, so the
                ' connection is closed before the prompt or the return.
                If t.State = System.Data.ConnectionState.Open Then
                    t.Close()
                End If
            End Try

            ' Reached only when all three inserts succeeded. Yes keeps the sheet open for more
            ' sets; No empties it and hides the form.
            ask = (MsgBox("Your " + thisexercise + " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard"))

            If ask = MsgBoxResult.Yes Then
                ' Yes path: empties the boxes and copies for the next three sets; a further save
                ' adds three more rows.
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
                ' Unticking a ticked box raises CheckStateChanged; with checkboxcounter at 1 that
                ' handler empties the boxes again and sets it to 0, so the next tick loads data.
                ' Setting an already unticked box raises nothing.
                CheckBox1.CheckState = CheckState.Unchecked
                TextBox1.Focus()
            End If

            If ask = MsgBoxResult.No Then
                ' Same emptying as the Yes branch, done before hiding so the sheet is blank and
                ' unticked when shown again.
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
                ' Hide keeps the form and its fields alive, so showing it again reuses the same
                ' counters.
                Me.Hide()

            End If
            ' Re-arms the save key whichever answer was given.
            savecounter = 0

        End If
    End Sub

    ''' <summary>
    ''' Alternates between loading and clearing on each state change, keyed by checkboxcounter
    ''' rather than by the checked state. From the start, a tick loads the newest saved sets and the
    ''' following untick empties all nine boxes.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged

        If checkboxcounter = 0 Then
            autofill()
            checkboxcounter = checkboxcounter + 1
        Else
            ' Untick branch: empties all nine boxes and their copies but runs no database query.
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
            ' Focus goes to the first box so typing can resume; if focus moves there, its GotFocus
            ' handler cancels any pending clear-all.
            TextBox1.Focus()
            checkboxcounter = 0
        End If

    End Sub

    ''' <summary>
    ''' Loads the three sets of the last save for this exercise into the nine fields.
    ''' Zero values are shown as empty.
    ''' </summary>
    Sub autofill()
        ' Equals one more than the number of newest-date rows read; still 1 after the loop means
        ' no row matched.
        Dim countset As Integer = 1
        ' Date of the first row, which is the newest date for this exercise given the query's
        ' ordering.
        Dim lastdate As Date

        thisexercise = "Dumbbell Upright Rows"
        ' Boxes are emptied first; the Integer copies stay as they were, since the save handler
        ' re-reads the box text anyway.
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""
        ' All nine loaded values restart at 0 so an earlier load cannot leave values in a set that
        ' now has no row.
        SET1 = 0 : WEIGHT1 = 0 : REPS1 = 0
        SET2 = 0 : WEIGHT2 = 0 : REPS2 = 0
        SET3 = 0 : WEIGHT3 = 0 : REPS3 = 0

        Dim myconnection As New System.Data.SqlServerCe.SqlCeConnection( _
                                      "Data Source=\My Documents\pww_dbase.sdf")
        ' Opened before the query is built; the reader and this connection are both closed before
        ' the no-entries message, so the database is released while that message waits.
        myconnection.Open()
        Dim queryString As String
        ' Rows for every user name are read for this exercise. Rows come newest date first, then
        ' newest row first. When one day holds several saves, the last save's rows come first,
        ' its third set first. Zero rows from empty fields are read too.
        queryString = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        ' Assembled, the text reads SELECT date,set_number,weight,reps FROM workout_ppc WHERE
        ' (exercise = ?) ORDER BY date DESC,exercise_id DESC, with the exercise bound as a
        ' parameter instead of pasted into the text.
        queryString = queryString & "(exercise = ?"
        queryString = queryString & ") " & " ORDER BY date DESC,exercise_id DESC"
        Dim mycommand As _
                      New System.Data.SqlServerCe.SqlCeCommand(queryString, _
                                                     myconnection)
        mycommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter( _
         "exercise", System.Data.SqlDbType.NChar, 35))
        mycommand.Parameters("exercise").Value = thisexercise
        Dim reader As System.Data.SqlServerCe.SqlCeDataReader = _
        mycommand.ExecuteReader()
        ' Only the first three rows of the newest date are used. Example: rows (3,15,8),
        ' (2,20,8), (1,20,10) and an older (1,20,10) fill the three sets, and the fourth row is
        ' dropped. When the newest date has fewer than three rows, the remaining sets stay 0.
        While reader.Read()
            ' The first row sets lastdate, so the comparison on the next line passes for it and
            ' then holds every later row to that date.
            If countset = 1 Then lastdate = CDate(reader.Item("date"))
            ' Exit While leaves at the first row of an older date, so earlier days are never read
            ' further.
            If CDate(reader.Item("date")) <> lastdate Then Exit While
            ' Rows arrive newest first, and the newest row of a save is its set 3, so countset 1
            ' fills set 3, 2 fills set 2 and 3 fills set 1, putting each set back in the boxes it
            ' was saved from.
            If countset = 3 Then
                SET1 = reader.Item("set_number")
                WEIGHT1 = reader.Item("weight")
                REPS1 = reader.Item("reps")
            ElseIf countset = 2 Then
                SET2 = reader.Item("set_number")
                WEIGHT2 = reader.Item("weight")
                REPS2 = reader.Item("reps")
            ElseIf countset = 1 Then
                SET3 = reader.Item("set_number")
                WEIGHT3 = reader.Item("weight")
                REPS3 = reader.Item("reps")
            End If
            countset = countset + 1

        End While
        reader.Close()
        myconnection.Close()
        ' The message shows only when no rows were read. The fields are filled either way.
        If countset = 1 Then
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
        End If

        ' The Integer becomes text, then comparing that text with 0 converts it back to a number,
        ' so a stored 0 shows as an empty box. Example: SET1 = 0 leaves "", SET1 = 3 shows "3".
        TextBox1.Text = SET1
        If TextBox1.Text = 0 Then
            TextBox1.Text = ""
        End If

        ' Weight for set 1; a weight stored as 0 also shows empty, the same as a field never
        ' typed.
        TextBox2.Text = WEIGHT1
        If TextBox2.Text = 0 Then
            TextBox2.Text = ""
        End If

        TextBox3.Text = REPS1
        If TextBox3.Text = 0 Then
            TextBox3.Text = ""
        End If

        ' Set 2 goes into 4b, 5 and 6. A set saved blank comes back as three empty boxes, since
        ' blanks were stored as zeros.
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


        ' Set 3, filled from the newest row, goes into the last three boxes.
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
