' Runs a data-entry sheet for one exercise. Nine boxes hold the set number, weight and reps for
' three lines, and they are filled by tapping picture-box digit keys instead of typing. A digit
' tap appends to whichever box has focus, a next key moves focus around the nine boxes in a ring,
' and a clear key empties the focused box or, on a second tap in a row, all of them; clrcounter
' carries that two-tap state. The save key writes the three lines as three rows of workout_ppc in
' a SQL Server Compact file, guarded by savecounter, and then asks whether more sets follow. Each
' change of the check box either fills the boxes through autofill from the newest saved date's
' rows or clears them, in turn, with checkboxcounter tracking which comes next.
Imports System.Data.SqlServerCe

''' <summary>
''' The form is its own start-up window through Main. After a finished save it is hidden rather than
''' closed, so its fields keep their values for as long as the instance lives.
''' </summary>
Public Class Standing_Calf_Raises_Sheet

    ''' <summary>
    ''' InitializeComponent creates the text boxes, picture boxes, menu item and check box that
    ''' every handler below uses, so nothing may touch those controls before it has run.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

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
    ''' Two-tap state for the clear key: 1 means the last action was a clear of a single box, so the
    ''' next clear tap empties all nine. Any digit tap, and any box gaining focus, sets it back to
    ''' 0.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' This is 1 while a save is running. A save tap that arrives then does nothing. It returns to
    ''' 0 once the prompt after the save is answered, or when the save fails.
    ''' </summary>
    Dim savecounter As Integer = 0
    ''' <summary>
    ''' Values for the insert parameters; the save handler assigns all of them before the commands
    ''' bind them, so nothing left over from an earlier save reaches the table.
    ''' </summary>
    Dim user_name As String
    Dim workout_date As Date
    Dim thisexercise As String
    ''' <summary>
    ''' One set number, weight and reps per sheet line, copied from the box Integers so that each
    ''' insert binds an Int32.
    ''' </summary>
    Dim exSet1 As Int32
    Dim exWeight1 As Int32
    Dim exReps1 As Int32
    Dim exSet2 As Int32
    Dim exWeight2 As Int32
    Dim exReps2 As Int32
    Dim exSet3 As Int32
    Dim exWeight3 As Int32
    Dim exReps3 As Int32
    ''' <summary>
    ''' Counts check box state changes in turns: 0 means the next change runs autofill, 1 means the
    ''' next change clears the boxes. The save handler forces the box unchecked, which, when it was
    ''' checked, passes through the same handler and brings this back to 0.
    ''' </summary>
    Dim checkboxcounter As Integer = 0
    ''' <summary>
    ''' The rows read by autofill. Each call resets them to 0 first, so a slot with no matching row
    ''' stays 0.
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
    ''' Entry point: runs the message loop with a new sheet as the main form, so closing that form
    ''' ends the loop.
    ''' </summary>
    Public Shared Sub Main()

        Application.Run(New Standing_Calf_Raises_Sheet)

    End Sub


    ''' <summary>
    ''' Opens the workout wizard form. A wizard already held in formTracker.frmWorkoutWizard is
    ''' closed and replaced, so after this handler the shared reference points at the newly created
    ''' instance that is being shown.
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

    ''' <summary>
    ''' Starts with focus on the first box, because the digit keys write only into a focused box and
    ''' would otherwise change nothing.
    ''' </summary>
    Private Sub Standing_Calf_Raises_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Digit key 1. Each of the nine checks appends the digit only to a box that has focus, and
    ''' focus sits on one control at a time, so at most one box changes. Resetting clrcounter means
    ''' a later clear tap empties only the current box. If no box has focus, the tap changes no
    ''' text.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        clrcounter = 0
        If TextBox1.Focused Then

            TextBox1.Text = TextBox1.Text + "1"
            ' The text is tested as a number, and anything above 10000 restarts the entry with
            ' just the new digit. For example, '1234' plus '1' gives '12341', which is over 10000,
            ' so the box shows '1'. An empty box simply becomes '1', because the append happens
            ' before the test.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If
            ' Stores the text as an Integer; after the test above it is never more than 10000.
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "1"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "1"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "1"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "1"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "1"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "1"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "1"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "1"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "1"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "1"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "1"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "1"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "1"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "1"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "1"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "1"
            End If
            textbox9Value = TextBox9.Text
        End If

    End Sub

    ''' <summary>
    ''' Digit key 2, the same pattern as digit key 1. For example, '5001' plus '2' gives '50012',
    ''' which is above 10000, so the box restarts at '2', while '500' plus '2' gives '5002' and
    ''' stays.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0
        If TextBox1.Focused Then

            TextBox1.Text = TextBox1.Text + "2"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "2"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "2"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "2"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "2"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "2"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "2"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "2"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "2"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "2"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "2"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "2"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "2"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "2"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "2"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "2"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "2"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "2"
            End If
            textbox9Value = TextBox9.Text
        End If

    End Sub

    ''' <summary>
    ''' Digit key 3, the same pattern. '999' plus '3' gives '9993' and stays; one more 3 makes
    ''' '99933', which is over 10000, so the box shows '3' alone.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0
        If TextBox1.Focused Then

            TextBox1.Text = TextBox1.Text + "3"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "3"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "3"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "3"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "3"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "3"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "3"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "3"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "3"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "3"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "3"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "3"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "3"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "3"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "3"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "3"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "3"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "3"
            End If
            textbox9Value = TextBox9.Text
        End If

    End Sub

    ''' <summary>
    ''' Digit key 4, the same pattern. The limit is numeric, not a digit count: '100' plus '4' is
    ''' '1004' and stays, while '1001' plus '4' is '10014' and resets to '4'.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0
        If TextBox1.Focused Then

            TextBox1.Text = TextBox1.Text + "4"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "4"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "4"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "4"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "4"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "4"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "4"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "4"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "4"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "4"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "4"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "4"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "4"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "4"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "4"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "4"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "4"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "4"
            End If
            textbox9Value = TextBox9.Text
        End If

    End Sub

    ''' <summary>
    ''' Digit key 5, the same pattern. A box showing '2000' becomes '20005', which is above 10000,
    ''' so only '5' remains and the Integer copy becomes 5.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0
        If TextBox1.Focused Then

            TextBox1.Text = TextBox1.Text + "5"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "5"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "5"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "5"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "5"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "5"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "5"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "5"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "5"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "5"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "5"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "5"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "5"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "5"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "5"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "5"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "5"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "5"
            End If
            textbox9Value = TextBox9.Text
        End If

    End Sub

    ''' <summary>
    ''' Digit key 6, the same pattern. '60' plus '6' is '606', which is well inside the limit, so
    ''' the text grows and the Integer copy becomes 606.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0
        If TextBox1.Focused Then

            TextBox1.Text = TextBox1.Text + "6"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "6"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "6"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "6"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "6"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "6"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "6"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "6"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "6"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "6"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "6"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "6"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "6"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "6"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "6"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "6"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "6"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "6"
            End If
            textbox9Value = TextBox9.Text
        End If

    End Sub

    ''' <summary>
    ''' Digit key 7, the same pattern. '1500' plus '7' gives '15007', which is above 10000, so the
    ''' box restarts at '7'.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0
        If TextBox1.Focused Then

            TextBox1.Text = TextBox1.Text + "7"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "7"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "7"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "7"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "7"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "7"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "7"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "7"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "7"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "7"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "7"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "7"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "7"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "7"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "7"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "7"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "7"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "7"
            End If
            textbox9Value = TextBox9.Text
        End If

    End Sub

    ''' <summary>
    ''' Digit key 8, the same pattern. '888' plus '8' is '8888' and stays; a fifth 8 gives '88888'
    ''' and resets the box to '8'.
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0
        If TextBox1.Focused Then

            TextBox1.Text = TextBox1.Text + "8"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "8"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "8"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "8"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "8"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "8"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "8"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "8"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "8"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "8"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "8"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "8"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "8"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "8"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "8"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "8"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "8"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "8"
            End If
            textbox9Value = TextBox9.Text
        End If

    End Sub

    ''' <summary>
    ''' Digit key 9, the same pattern. '9999' plus '9' gives '99999', which is over 10000, so the
    ''' box shows '9'.
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0
        If TextBox1.Focused Then

            TextBox1.Text = TextBox1.Text + "9"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "9"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "9"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "9"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "9"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "9"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "9"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "9"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "9"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "9"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "9"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "9"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "9"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "9"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "9"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "9"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "9"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "9"
            End If
            textbox9Value = TextBox9.Text
        End If

    End Sub

    ''' <summary>
    ''' Digit key 0, the same pattern. '1000' plus '0' is '10000', which is not above 10000 and so
    ''' stays; one more 0 gives '100000' and resets the box to '0'. Leading zeros stay in the text:
    ''' tapping 0 then 5 in an empty box shows '05', stored as 5.
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If TextBox1.Focused Then

            TextBox1.Text = TextBox1.Text + "0"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "0"
            End If
            textbox1Value = TextBox1.Text
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "0"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "0"
            End If
            textbox2Value = TextBox2.Text
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "0"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "0"
            End If
            textbox3Value = TextBox3.Text
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "0"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "0"
            End If
            textbox4bValue = TextBox4b.Text
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "0"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "0"
            End If
            textbox5Value = TextBox5.Text
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "0"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "0"
            End If
            textbox6Value = TextBox6.Text
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "0"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "0"
            End If
            textbox7bValue = TextBox7b.Text
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "0"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "0"
            End If
            textbox8Value = TextBox8.Text
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "0"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "0"
            End If
            textbox9Value = TextBox9.Text
        End If

    End Sub

    ''' <summary>
    ''' Clear key. When clrcounter is 1, meaning the previous action was a single-box clear, all
    ''' nine boxes and their Integers are emptied and focus returns to the first box. Then whichever
    ''' box has focus is emptied and clrcounter is set to 1. So two taps in a row clear first one
    ''' box and then the whole sheet.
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
            ' Focus moves to TextBox1 here, so the first of the checks below then acts on it and
            ' leaves clrcounter at 1.
            TextBox1.Focus()
        End If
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

    ''' <summary>
    ''' Moving focus to any box cancels a pending whole-sheet clear, so the first clear tap in a
    ''' newly chosen box empties only that box. The other eight GotFocus handlers do the same.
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
    ''' Next key: moves focus one box forward in the order 1, 2, 3, 4b, 5, 6, 7b, 8, 9, and from 9
    ''' back to 1. The done flag is needed because each Focus call changes what the later checks
    ''' see. Without it, a tap in box 1 would move to 2, the box 2 check would then move to 3, and
    ''' so on until box 9 sent focus back to 1.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        Dim done As Integer = 0
        If TextBox1.Focused And done = 0 Then
            TextBox2.Focus()
            done = 1
        End If
        If TextBox2.Focused And done = 0 Then
            TextBox3.Focus()
            done = 1
        End If
        If TextBox3.Focused And done = 0 Then
            TextBox4b.Focus()
            done = 1
        End If
        If TextBox4b.Focused And done = 0 Then
            TextBox5.Focus()
            done = 1
        End If
        If TextBox5.Focused And done = 0 Then
            TextBox6.Focus()
            done = 1
        End If
        If TextBox6.Focused And done = 0 Then
            TextBox7b.Focus()
            done = 1
        End If
        If TextBox7b.Focused And done = 0 Then
            TextBox8.Focus()
            done = 1
        End If
        If TextBox8.Focused And done = 0 Then
            TextBox9.Focus()
            done = 1
        End If
        If TextBox9.Focused And done = 0 Then
            TextBox1.Focus()
            done = 1
        End If


    End Sub

    ''' <summary>
    ''' Save key. It fills blank boxes with 0, converts all nine texts, writes one row per sheet
    ''' line, reports the result, and then either clears the sheet for more sets or hides the form.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        If savecounter = 0 Then
            savecounter = 1
            'to prevent multiple saves of the same data
            If TextBox1.Text = "" Then
                ' A blank box becomes '0' so that the conversions below have a number to read. A
                ' line left fully blank is therefore saved as set 0, weight 0, reps 0, which
                ' autofill later shows as three blank boxes.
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
            ' Reads every box again instead of using the Integers kept by the digit keys, because
            ' autofill and the zero-fill above change the text without touching those Integers.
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

            ' Date.Today has no time part. Every save made on the same day shares this date value,
            ' and autofill then orders those rows by exercise_id, newest first.
            workout_date = Date.Today
            Dim date_number As Date = workout_date
            Dim answer As MsgBoxResult

            ' Every row gets this fixed user name. Autofill does not filter on it, so rows are
            ' read back by exercise name alone.
            user_name = "xxx"

            ' Must match the text autofill filters on, since rows are found again by this name; at
            ' 20 characters it fits the 35-character parameter.
            thisexercise = "Standing Calf Raises"

            ' Declared before the Try so the Finally block can reach it.
            Dim thisConnection As SqlCeConnection = Nothing


            Try
                ' The database is a SQL Server Compact file at a fixed path on the device;
                ' autofill opens the same file.
                thisConnection = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
                Dim workoutCmd As SqlCeCommand = thisConnection.CreateCommand
                Dim workoutCmd2 As SqlCeCommand = thisConnection.CreateCommand
                Dim workoutCmd3 As SqlCeCommand = thisConnection.CreateCommand

                ' The ? markers are positional, so parameters must be added in the same order as
                ' the column list; the names only serve to look each one up when its value is set.
                workoutCmd.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                workoutCmd.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                workoutCmd.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                workoutCmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                workoutCmd.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                workoutCmd.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                workoutCmd.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                workoutCmd.Parameters("user_name").Value = user_name
                workoutCmd.Parameters("date").Value = workout_date
                workoutCmd.Parameters("exercise").Value = thisexercise
                workoutCmd.Parameters("set_number").Value = exSet1
                workoutCmd.Parameters("weight").Value = exWeight1
                workoutCmd.Parameters("reps").Value = exReps1
                ' The connection opens only after the first command is fully set up, and it stays
                ' open for all three inserts until Finally closes it.
                thisConnection.Open()
                workoutCmd.ExecuteNonQuery()

                workoutCmd2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                workoutCmd2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                workoutCmd2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                workoutCmd2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                workoutCmd2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                workoutCmd2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                workoutCmd2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                workoutCmd2.Parameters("user_name").Value = user_name
                workoutCmd2.Parameters("date").Value = workout_date
                workoutCmd2.Parameters("exercise").Value = thisexercise
                workoutCmd2.Parameters("set_number").Value = exSet2
                workoutCmd2.Parameters("weight").Value = exWeight2
                workoutCmd2.Parameters("reps").Value = exReps2

                workoutCmd2.ExecuteNonQuery()

                workoutCmd3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"
                workoutCmd3.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                workoutCmd3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                workoutCmd3.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                workoutCmd3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                workoutCmd3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                workoutCmd3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))
                workoutCmd3.Parameters("user_name").Value = user_name
                workoutCmd3.Parameters("date").Value = workout_date
                workoutCmd3.Parameters("exercise").Value = thisexercise
                workoutCmd3.Parameters("set_number").Value = exSet3
                workoutCmd3.Parameters("weight").Value = exWeight3
                workoutCmd3.Parameters("reps").Value = exReps3

                workoutCmd3.ExecuteNonQuery()

            Catch ex As SqlCeException
                ' Only SqlCeException is caught here. The message adds the provider's text, and
                ' resetting savecounter lets the user tap save again. Exit Sub skips the prompt
                ' and leaves the boxes as they are, though Finally still runs first.
                MsgBox("Your " + thisexercise + " sets could not be saved. " + ex.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                savecounter = 0
                Exit Sub
            Finally

                ' Runs on both the success path and the failure path, and closes the connection
                ' only if Open was reached.
                If thisConnection.State = ConnectionState.Open Then

                    thisConnection.Close()

                End If
            End Try

            ' This prompt runs after the Try block once the inserts have succeeded.
            answer = MsgBox("Your " + thisexercise + " sets have been saved. " + "Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")
            ' Yes clears all boxes and Integers and puts focus back on box 1 so that another three
            ' lines can be entered; the form stays shown.
            If answer = MsgBoxResult.Yes Then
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
                ' Unchecking fires CheckStateChanged only if the box was checked. That runs the
                ' clearing branch there and sets checkboxcounter back to 0, so the next check
                ' starts autofill again.
                CheckBox1.CheckState = CheckState.Unchecked
                TextBox1.Focus()

            End If
            ' No clears the sheet the same way but hides the form instead of closing it, so the
            ' instance and its fields remain for a later Show.
            If answer = MsgBoxResult.No Then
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

                Me.Hide()
            End If
            savecounter = 0
        End If
    End Sub

    ''' <summary>
    ''' Runs autofill on the first change and clears the boxes on the next, alternating from then
    ''' on. The choice rests on checkboxcounter, not on CheckState, so checking and then unchecking
    ''' gives fill and then clear.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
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
    ''' Fills the nine boxes from the rows of the newest date saved for this exercise. It opens its
    ''' own connection, reads the rows of that date in order, and places the first three into slots
    ''' 3, 2 and 1 in turn. It then writes each slot to its boxes, showing 0 as blank. Only the box
    ''' texts change; the textbox Integers keep their old values.
    ''' </summary>
    Sub autofill()



        Dim reader1 As SqlCeDataReader

        ' Numbers the rows as they are read, starting at 1; if it is still 1 after the loop, no
        ' row was read.
        Dim countit As Integer = 1
        ' Holds the first row's date; the loop stops at the first later row whose date differs.
        Dim lastdate As Date
        thisexercise = "Standing Calf Raises"


        ' The boxes are blanked first so that nothing from before is left showing if the query
        ' returns no rows.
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


        ' Opened outside any Try, so a failure to open or to query passes up to the check box
        ' handler that called autofill.
        Dim myConnection As New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        myConnection.Open()
        Dim myCmd As SqlCeCommand
        Dim selectstr As String

        ' Rows come out newest date first and newest exercise_id first within a date, so the first
        ' three are the last save, its third line first. For example, if today has two saves, the
        ' slots get the lines of the later one. A row saved empty (0, 0, 0) keeps its slot empty.
        ' If the newest date has fewer than three rows, the remaining slots stay empty.
        selectstr = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        selectstr = selectstr + "(exercise = @exercise"
        selectstr = selectstr + ")  ORDER BY date DESC,exercise_id DESC"

        myCmd = New SqlCeCommand(selectstr, myConnection)
        ' @exercise is a named parameter and is bound by name, unlike the ? markers of the
        ' inserts.
        myCmd.Parameters.Add(New SqlCeParameter("@exercise", SqlDbType.NChar, 35))
        myCmd.Parameters("@exercise").Value = thisexercise
        reader1 = myCmd.ExecuteReader()
        ' For example, with rows dated today, today and yesterday: countit 1 and 2 fill slots 3
        ' and 2, the yesterday row ends the loop, and slot 1 keeps 0, so boxes 1 to 3 show blank.
        While (reader1.Read())
            If countit = 1 Then
                lastdate = CDate(reader1.Item("date"))
            ElseIf CDate(reader1.Item("date")) <> lastdate Then
                Exit While
            End If
            ' Rows past the third on the same date still go through the loop and raise countit,
            ' but they match no branch and so change no slot.
            If countit = 3 Then
                ' Item returns an Object, which is converted to Integer on assignment.
                SET1 = reader1.Item("set_number")
                WEIGHT1 = reader1.Item("weight")
                REPS1 = reader1.Item("reps")

            ElseIf countit = 2 Then


                SET2 = reader1.Item("set_number")
                WEIGHT2 = reader1.Item("weight")
                REPS2 = reader1.Item("reps")

            ElseIf countit = 1 Then


                SET3 = reader1.Item("set_number")
                WEIGHT3 = reader1.Item("weight")
                REPS3 = reader1.Item("reps")


            End If

            countit = countit + 1

        End While
        ' The reader is closed before the connection it reads from.
        reader1.Close()
        myConnection.Close()
        ' Shown when no rows matched.
        If countit = 1 Then
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")

        End If

        'populate the latest results
        TextBox1.Text = SET1

        ' The slot was written as text, so a slot of 0 shows '0', and this numeric test turns it
        ' into a blank box; any other value stays, so a weight of 45 shows '45'. The same test
        ' follows each box below.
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

        ' Boxes 4b, 5 and 6 take slot 2, which was filled from the second row read.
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

        ' Boxes 7b, 8 and 9 take slot 3, which was filled from the first row read, the top row of
        ' the newest date.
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
