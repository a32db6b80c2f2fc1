' Records three sets of one exercise, each as a set number, weight and reps, in nine text boxes
' laid out as three rows. Numbered picture boxes act as digit keys that add a digit to whichever
' box has focus. Other picture boxes clear one box or the whole grid, move focus to the next box,
' and save the grid as three rows of a SQL Server CE table. CheckBox1 switches between loading the
' latest saved day of this exercise into the grid and blanking the grid. The handlers share the
' textboxNValue fields, which hold each box as an integer. They also share clrcounter (linking the
' clear key to the digit and focus handlers), savecounter (guarding the save) and checkboxcounter
' (tracking the checkbox toggle).
Imports System.Data.SqlServerCe
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D


''' <summary>
''' TextBox1, TextBox2 and TextBox3 form the first grid row as set, weight and reps. TextBox4b to
''' TextBox6 form the second row and TextBox7b to TextBox9 the third. The save handler and autofill
''' both map the boxes in this order.
''' </summary>
Public Class Barbell_Shrugs_Sheet

    ''' <summary>
    ''' Integer copies of the nine boxes. Each digit key rewrites the copy of the box it changes,
    ''' and the clear paths set copies to 0. The save handler reloads all nine from the box texts
    ''' before it uses them.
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
    ''' Holds 1 only right after the clear key has blanked the focused box. Any digit press or any
    ''' box gaining focus puts it back to 0, so the next clear press counts as a first press again.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' Set to 1 while the save handler runs. A click that arrives in that state returns at once.
    ''' </summary>
    Dim savecounter As Integer = 0
    Dim user_name As String
    Dim workout_date As Date
    Dim thisexercise As String


    ''' <summary>
    ''' Values handed to the three insert commands. The exSet1/exWeight1/exReps1 group comes from
    ''' grid row one, group 2 from row two and group 3 from row three.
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
    ''' Counts CheckBox1 changes as a toggle, not by reading CheckState. At 0 the next change loads
    ''' saved rows; at 1 it blanks the grid and drops back to 0.
    ''' </summary>
    Dim checkboxcounter As Integer = 0
    ''' <summary>
    ''' Filled only by autofill from the query results. The first (newest) row lands in
    ''' SET3/WEIGHT3/REPS3 and the third in SET1/WEIGHT1/REPS1; a value of 0 is shown as a blank
    ''' box.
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
    ''' The designer controls must exist before any handler below reads TextBox1 and the others,
    ''' hence InitializeComponent.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Starts the message loop on a new sheet, so this form can run as the application's start
    ''' form.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New Barbell_Shrugs_Sheet())
    End Sub

    ''' <summary>
    ''' Keeps one WorkoutWizard instance in formTracker.frmWorkoutWizard. When one is already held,
    ''' it is closed before being replaced by a fresh one, and the fresh one is shown in either
    ''' case.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        If formTracker.frmWorkoutWizard Is Nothing Then
            formTracker.frmWorkoutWizard = New PWW2006.WorkoutWizard
        Else
            formTracker.frmWorkoutWizard.Close()
            formTracker.frmWorkoutWizard = New PWW2006.WorkoutWizard
        End If
        formTracker.frmWorkoutWizard.Show()
    End Sub


    ''' <summary>
    ''' Focusing the first box on load means the first digit key press goes into the set number of
    ''' row one.
    ''' </summary>
    Private Sub Barbell_Shrugs_Sheet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Digit key 1. Each of the nine checks below changes only its box when that box reports
    ''' Focused, so at most one box gains the digit. This relies on the text box keeping focus while
    ''' the picture is clicked; if no box reports Focused, the press changes nothing except
    ''' clrcounter.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' A digit press ends any pending clear-all, so the next clear press only blanks the
        ' focused box.
        clrcounter = 0
        If TextBox1.Focused Then
            ' Both operands are strings, so + joins them. An empty box becomes "1" and "12"
            ' becomes "121".
            TextBox1.Text = TextBox1.Text + "1"
            ' The text is converted to a number for the comparison, which caps each box at 10000.
            ' For example, "1000" plus "1" gives "10001", over the cap, so the box restarts as
            ' just "1"; "999" plus "1" gives "9991" and is kept.
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "1"
            End If
            ' Keeps the integer copy in step with the text. A leading zero typed earlier, as in
            ' "01", still converts to 1.
            textbox1Value = CType(TextBox1.Text, Integer)
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "1"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "1"
            End If
            textbox2Value = CType(TextBox2.Text, Integer)
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "1"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "1"
            End If
            textbox3Value = CType(TextBox3.Text, Integer)
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "1"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "1"
            End If
            textbox4bValue = CType(TextBox4b.Text, Integer)
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "1"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "1"
            End If
            textbox5Value = CType(TextBox5.Text, Integer)
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "1"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "1"
            End If
            textbox6Value = CType(TextBox6.Text, Integer)
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "1"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "1"
            End If
            textbox7bValue = CType(TextBox7b.Text, Integer)
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "1"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "1"
            End If
            textbox8Value = CType(TextBox8.Text, Integer)
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "1"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "1"
            End If
            textbox9Value = CType(TextBox9.Text, Integer)
        End If
    End Sub
    ''' <summary>
    ''' Digit key 2, the same steps as key 1 with "2". For example, "5000" plus "2" gives "50002",
    ''' over 10000, so the box restarts as "2".
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "2"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "2"
            End If
            textbox1Value = CType(TextBox1.Text, Integer)
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "2"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "2"
            End If
            textbox2Value = CType(TextBox2.Text, Integer)
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "2"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "2"
            End If
            textbox3Value = CType(TextBox3.Text, Integer)
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "2"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "2"
            End If
            textbox4bValue = CType(TextBox4b.Text, Integer)
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "2"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "2"
            End If
            textbox5Value = CType(TextBox5.Text, Integer)
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "2"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "2"
            End If
            textbox6Value = CType(TextBox6.Text, Integer)
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "2"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "2"
            End If
            textbox7bValue = CType(TextBox7b.Text, Integer)
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "2"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "2"
            End If
            textbox8Value = CType(TextBox8.Text, Integer)
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "2"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "2"
            End If
            textbox9Value = CType(TextBox9.Text, Integer)
        End If
    End Sub
    ''' <summary>
    ''' Digit key 3, the same steps as key 1 with "3". When no grid box reports focus, only
    ''' clrcounter changes.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "3"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "3"
            End If
            textbox1Value = CType(TextBox1.Text, Integer)
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "3"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "3"
            End If
            textbox2Value = CType(TextBox2.Text, Integer)
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "3"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "3"
            End If
            textbox3Value = CType(TextBox3.Text, Integer)
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "3"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "3"
            End If
            textbox4bValue = CType(TextBox4b.Text, Integer)
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "3"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "3"
            End If
            textbox5Value = CType(TextBox5.Text, Integer)
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "3"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "3"
            End If
            textbox6Value = CType(TextBox6.Text, Integer)
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "3"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "3"
            End If
            textbox7bValue = CType(TextBox7b.Text, Integer)
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "3"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "3"
            End If
            textbox8Value = CType(TextBox8.Text, Integer)
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "3"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "3"
            End If
            textbox9Value = CType(TextBox9.Text, Integer)
        End If
    End Sub
    ''' <summary>
    ''' Digit key 4, the same steps as key 1 with "4". For example, "250" plus "4" gives "2504",
    ''' under the cap, so it is kept and the copy becomes 2504.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "4"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "4"
            End If
            textbox1Value = CType(TextBox1.Text, Integer)
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "4"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "4"
            End If
            textbox2Value = CType(TextBox2.Text, Integer)
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "4"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "4"
            End If
            textbox3Value = CType(TextBox3.Text, Integer)
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "4"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "4"
            End If
            textbox4bValue = CType(TextBox4b.Text, Integer)
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "4"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "4"
            End If
            textbox5Value = CType(TextBox5.Text, Integer)
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "4"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "4"
            End If
            textbox6Value = CType(TextBox6.Text, Integer)
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "4"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "4"
            End If
            textbox7bValue = CType(TextBox7b.Text, Integer)
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "4"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "4"
            End If
            textbox8Value = CType(TextBox8.Text, Integer)
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "4"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "4"
            End If
            textbox9Value = CType(TextBox9.Text, Integer)
        End If
    End Sub
    ''' <summary>
    ''' Digit key 5, the same steps as key 1 with "5". Resetting clrcounter first means a clear
    ''' press right after this key blanks one box only.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        clrcounter = 0

        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "5"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "5"
            End If
            textbox1Value = CType(TextBox1.Text, Integer)
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "5"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "5"
            End If
            textbox2Value = CType(TextBox2.Text, Integer)
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "5"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "5"
            End If
            textbox3Value = CType(TextBox3.Text, Integer)
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "5"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "5"
            End If
            textbox4bValue = CType(TextBox4b.Text, Integer)
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "5"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "5"
            End If
            textbox5Value = CType(TextBox5.Text, Integer)
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "5"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "5"
            End If
            textbox6Value = CType(TextBox6.Text, Integer)
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "5"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "5"
            End If
            textbox7bValue = CType(TextBox7b.Text, Integer)
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "5"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "5"
            End If
            textbox8Value = CType(TextBox8.Text, Integer)
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "5"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "5"
            End If
            textbox9Value = CType(TextBox9.Text, Integer)
        End If
    End Sub
    ''' <summary>
    ''' Digit key 6, the same steps as key 1 with "6". The cap check runs on the joined text, so a
    ''' fifth digit on any four-digit value of 1000 or more always restarts the box.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "6"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "6"
            End If
            textbox1Value = CType(TextBox1.Text, Integer)
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "6"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "6"
            End If
            textbox2Value = CType(TextBox2.Text, Integer)
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "6"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "6"
            End If
            textbox3Value = CType(TextBox3.Text, Integer)
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "6"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "6"
            End If
            textbox4bValue = CType(TextBox4b.Text, Integer)
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "6"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "6"
            End If
            textbox5Value = CType(TextBox5.Text, Integer)
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "6"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "6"
            End If
            textbox6Value = CType(TextBox6.Text, Integer)
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "6"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "6"
            End If
            textbox7bValue = CType(TextBox7b.Text, Integer)
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "6"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "6"
            End If
            textbox8Value = CType(TextBox8.Text, Integer)
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "6"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "6"
            End If
            textbox9Value = CType(TextBox9.Text, Integer)
        End If
    End Sub
    
    ''' <summary>
    ''' Digit key 7, the same steps as key 1 with "7". Only the box that reports Focused receives
    ''' the digit and has its integer copy refreshed.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox7.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "7"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "7"
            End If
            textbox1Value = CType(TextBox1.Text, Integer)
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "7"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "7"
            End If
            textbox2Value = CType(TextBox2.Text, Integer)
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "7"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "7"
            End If
            textbox3Value = CType(TextBox3.Text, Integer)
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "7"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "7"
            End If
            textbox4bValue = CType(TextBox4b.Text, Integer)
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "7"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "7"
            End If
            textbox5Value = CType(TextBox5.Text, Integer)
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "7"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "7"
            End If
            textbox6Value = CType(TextBox6.Text, Integer)
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "7"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "7"
            End If
            textbox7bValue = CType(TextBox7b.Text, Integer)
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "7"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "7"
            End If
            textbox8Value = CType(TextBox8.Text, Integer)
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "7"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "7"
            End If
            textbox9Value = CType(TextBox9.Text, Integer)
        End If
    End Sub
    ''' <summary>
    ''' Digit key 8, the same steps as key 1 with "8". For example, "99" plus "8" gives "998", which
    ''' is kept.
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox8.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "8"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "8"
            End If
            textbox1Value = CType(TextBox1.Text, Integer)
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "8"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "8"
            End If
            textbox2Value = CType(TextBox2.Text, Integer)
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "8"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "8"
            End If
            textbox3Value = CType(TextBox3.Text, Integer)
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "8"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "8"
            End If
            textbox4bValue = CType(TextBox4b.Text, Integer)
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "8"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "8"
            End If
            textbox5Value = CType(TextBox5.Text, Integer)
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "8"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "8"
            End If
            textbox6Value = CType(TextBox6.Text, Integer)
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "8"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "8"
            End If
            textbox7bValue = CType(TextBox7b.Text, Integer)
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "8"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "8"
            End If
            textbox8Value = CType(TextBox8.Text, Integer)
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "8"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "8"
            End If
            textbox9Value = CType(TextBox9.Text, Integer)
        End If
    End Sub

    ''' <summary>
    ''' Digit key 9, the same steps as key 1 with "9". For example, "9999" plus "9" gives "99999",
    ''' over the cap, so the box restarts as "9".
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "9"
            If TextBox1.Text > 10000 Then
                TextBox1.Text = "9"
            End If
            textbox1Value = CType(TextBox1.Text, Integer)
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "9"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "9"
            End If
            textbox2Value = CType(TextBox2.Text, Integer)
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "9"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "9"
            End If
            textbox3Value = CType(TextBox3.Text, Integer)
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "9"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "9"
            End If
            textbox4bValue = CType(TextBox4b.Text, Integer)
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "9"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "9"
            End If
            textbox5Value = CType(TextBox5.Text, Integer)
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "9"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "9"
            End If
            textbox6Value = CType(TextBox6.Text, Integer)
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "9"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "9"
            End If
            textbox7bValue = CType(TextBox7b.Text, Integer)
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "9"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "9"
            End If
            textbox8Value = CType(TextBox8.Text, Integer)
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "9"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "9"
            End If
            textbox9Value = CType(TextBox9.Text, Integer)
        End If
    End Sub

    ''' <summary>
    ''' Digit key 0, the same steps as key 1 with "0". "1000" plus "0" gives exactly "10000", which
    ''' is not over the cap and is kept; one more "0" gives "100000", and the box restarts as "0".
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox10.Click
        clrcounter = 0
        If TextBox1.Focused Then
            TextBox1.Text = TextBox1.Text + "0"
            If TextBox1.Text > 10000 Then
                ' After an overflow the box holds "0". A further digit then makes text such as
                ' "05", whose integer copy is 5.
                TextBox1.Text = "0"
            End If
            textbox1Value = CType(TextBox1.Text, Integer)
        End If
        If TextBox2.Focused Then
            TextBox2.Text = TextBox2.Text + "0"
            If TextBox2.Text > 10000 Then
                TextBox2.Text = "0"
            End If
            textbox2Value = CType(TextBox2.Text, Integer)
        End If
        If TextBox3.Focused Then
            TextBox3.Text = TextBox3.Text + "0"
            If TextBox3.Text > 10000 Then
                TextBox3.Text = "0"
            End If
            textbox3Value = CType(TextBox3.Text, Integer)
        End If
        If TextBox4b.Focused Then
            TextBox4b.Text = TextBox4b.Text + "0"
            If TextBox4b.Text > 10000 Then
                TextBox4b.Text = "0"
            End If
            textbox4bValue = CType(TextBox4b.Text, Integer)
        End If
        If TextBox5.Focused Then
            TextBox5.Text = TextBox5.Text + "0"
            If TextBox5.Text > 10000 Then
                TextBox5.Text = "0"
            End If
            textbox5Value = CType(TextBox5.Text, Integer)
        End If
        If TextBox6.Focused Then
            TextBox6.Text = TextBox6.Text + "0"
            If TextBox6.Text > 10000 Then
                TextBox6.Text = "0"
            End If
            textbox6Value = CType(TextBox6.Text, Integer)
        End If
        If TextBox7b.Focused Then
            TextBox7b.Text = TextBox7b.Text + "0"
            If TextBox7b.Text > 10000 Then
                TextBox7b.Text = "0"
            End If
            textbox7bValue = CType(TextBox7b.Text, Integer)
        End If
        If TextBox8.Focused Then
            TextBox8.Text = TextBox8.Text + "0"
            If TextBox8.Text > 10000 Then
                TextBox8.Text = "0"
            End If
            textbox8Value = CType(TextBox8.Text, Integer)
        End If
        If TextBox9.Focused Then
            TextBox9.Text = TextBox9.Text + "0"
            If TextBox9.Text > 10000 Then
                TextBox9.Text = "0"
            End If
            textbox9Value = CType(TextBox9.Text, Integer)
        End If
    End Sub

    ''' <summary>
    ''' Clear key with two levels. The first press blanks only the focused box and arms clrcounter;
    ''' a second press before any digit or focus change blanks all nine boxes. For example, with
    ''' TextBox5 focused, one press empties TextBox5 and a second press empties the whole grid.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox12.Click
        ' This check runs before the single-box checks, so the second press is recognised by the
        ' flag set on the previous press.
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
            ' Once TextBox1 has focus, the TextBox1 check below also runs and sets clrcounter back
            ' to 1. Another press then clears the whole grid again.
            TextBox1.Focus()
        End If
        ' First press: only the focused box is blanked and its copy zeroed. Setting clrcounter to
        ' 1 arms the clear-all for the next press.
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
    ''' Moving to another box cancels a pending clear-all. The same applies in each GotFocus handler
    ''' below, so a clear press in the new box only blanks that box.
    ''' </summary>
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


    ''' <summary>
    ''' Next key. focusMoved is local, so it starts at 0 on every click and lets exactly one of the
    ''' checks below move focus.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox11.Click
        Dim focusMoved As Integer = 0 'used to throttle down the picture box presses processed.

        ' Without focusMoved, focusing TextBox2 would make the next check true as well, and the chain
        ' would run through every box. Starting from TextBox1 it would end back on TextBox1. The
        ' order goes row by row through set, weight and reps, and TextBox9 wraps to TextBox1. If
        ' no grid box has focus, nothing moves.
        If TextBox1.Focused And focusMoved = 0 Then
            TextBox2.Focus()
            focusMoved = 1
        End If
        If TextBox2.Focused And focusMoved = 0 Then
            TextBox3.Focus()
            focusMoved = 1
        End If
        If TextBox3.Focused And focusMoved = 0 Then
            TextBox4b.Focus()
            focusMoved = 1
        End If
        If TextBox4b.Focused And focusMoved = 0 Then
            TextBox5.Focus()
            focusMoved = 1
        End If
        If TextBox5.Focused And focusMoved = 0 Then
            TextBox6.Focus()
            focusMoved = 1
        End If
        If TextBox6.Focused And focusMoved = 0 Then
            TextBox7b.Focus()
            focusMoved = 1
        End If
        If TextBox7b.Focused And focusMoved = 0 Then
            TextBox8.Focus()
            focusMoved = 1
        End If
        If TextBox8.Focused And focusMoved = 0 Then
            TextBox9.Focus()
            focusMoved = 1
        End If
        If TextBox9.Focused And focusMoved = 0 Then
            TextBox1.Focus()
            focusMoved = 1
        End If

    End Sub

    ''' <summary>
    ''' Saves the grid as three rows of workout_ppc, then asks whether more sets follow and either
    ''' resets the grid or hides the form. savecounter is reset on the failure path and after the
    ''' dialog, so a later click can save again.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox13.Click
        If savecounter = 1 Then
            Exit Sub
        End If
        savecounter = 1

        ' Blank boxes are stored as 0, so the integer conversions below have text to convert and
        ' an unfilled grid row is still inserted as 0/0/0.
        If TextBox1.Text = "" Then
            ' Assigning the Integer 0 to Text stores the string "0".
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

        ' Implicit string-to-Integer conversions. This refreshes every copy from the current text,
        ' including any box whose copy was not updated by a digit key.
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

        ' Date.Today carries no time of day. Every save on the same day therefore stores an equal
        ' date, which autofill's date comparison relies on to group one day's rows.
        workout_date = Date.Today
        ' A fixed literal, so every saved row gets the same user_name, and autofill does not
        ' filter by user.
        user_name = "xxx"
        thisexercise = "Barbell Shrugs"
        'save values

        Dim tmpConnection As SqlCeConnection = Nothing
        Try
            ' The same database file that autofill reads.
            tmpConnection = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")

            Dim tmpCommand As SqlCeCommand = tmpConnection.CreateCommand()
            Dim tmpCommand2 As SqlCeCommand = tmpConnection.CreateCommand()
            Dim tmpCommand3 As SqlCeCommand = tmpConnection.CreateCommand()

            ' The ? placeholders are positional. The six parameters must be added in the same
            ' order as the column list, whatever their names.
            tmpCommand.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " & _
              "Values (?,?,?,?,?,?)"
            ' NChar parameters with sizes 30 and 35 for the two text columns; the numeric columns
            ' take Int.
            tmpCommand.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
            tmpCommand.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
            tmpCommand.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
            tmpCommand.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
            tmpCommand.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
            tmpCommand.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

            tmpCommand.Parameters("user_name").Value = user_name
            tmpCommand.Parameters("date").Value = workout_date
            tmpCommand.Parameters("exercise").Value = thisexercise
            tmpCommand.Parameters("set_number").Value = exSet1
            tmpCommand.Parameters("weight").Value = exWeight1
            tmpCommand.Parameters("reps").Value = exReps1
            ' The connection is opened only once the first command is ready. tmpCommand2 and
            ' tmpCommand3 run on this same open connection.
            tmpConnection.Open()
            ' Inserts grid row one. No transaction wraps the three inserts, so rows already
            ' written stay in the table if a later insert fails.
            tmpCommand.ExecuteNonQuery()

            tmpCommand2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " & _
                         "Values (?,?,?,?,?,?)"
            tmpCommand2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
            tmpCommand2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
            tmpCommand2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
            tmpCommand2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
            tmpCommand2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
            tmpCommand2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

            tmpCommand2.Parameters("user_name").Value = user_name
            tmpCommand2.Parameters("date").Value = workout_date
            tmpCommand2.Parameters("exercise").Value = thisexercise
            tmpCommand2.Parameters("set_number").Value = exSet2
            tmpCommand2.Parameters("weight").Value = exWeight2
            tmpCommand2.Parameters("reps").Value = exReps2
            ' Inserts grid row two. It is written after row one, so in autofill's newest-first
            ' order it comes back second.
            tmpCommand2.ExecuteNonQuery()

            tmpCommand3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) " & _
              "Values (?,?,?,?,?,?)"
            tmpCommand3.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
            tmpCommand3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
            tmpCommand3.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
            tmpCommand3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
            tmpCommand3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
            tmpCommand3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

            tmpCommand3.Parameters("user_name").Value = user_name
            tmpCommand3.Parameters("date").Value = workout_date
            tmpCommand3.Parameters("exercise").Value = thisexercise
            tmpCommand3.Parameters("set_number").Value = exSet3
            tmpCommand3.Parameters("weight").Value = exWeight3
            tmpCommand3.Parameters("reps").Value = exReps3
            ' Inserts grid row three, the last written, so autofill reads it first and places it
            ' back in row three.
            tmpCommand3.ExecuteNonQuery()

        Catch ex As SqlCeException
            ' Only SqlCeException is caught here. The message names the exercise, savecounter is
            ' reset so the user can retry, and Exit Sub skips the Yes/No dialog; the Finally block
            ' still runs first.
            MsgBox("Your " + thisexercise + " sets could not be saved. " + ex.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
            savecounter = 0
            Exit Sub
        Finally
            ' Closes the connection on both the success and the SqlCeException paths, but only if
            ' Open was reached and succeeded.
            If tmpConnection.State = ConnectionState.Open Then
                tmpConnection.Close()
            End If
        End Try
        ' A YesNo box returns only Yes or No, so exactly one of the two branches below runs.
        Dim thanksMsgBox As MsgBoxResult = MsgBox("Your " + thisexercise + " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")
        If thanksMsgBox = MsgBoxResult.Yes Then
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
            ' Unchecking raises CheckStateChanged only if the box was checked. checkboxcounter is
            ' then 1, so that handler blanks the grid again and sets the counter back to 0,
            ' keeping the toggle in step with the box.
            CheckBox1.CheckState = CheckState.Unchecked
            TextBox1.Focus()
        End If
        If thanksMsgBox = MsgBoxResult.No Then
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
            ' The form is hidden, not closed, so this instance keeps its fields, checkboxcounter
            ' included.
            Me.Hide()
        End If
        
        ' Reached on both dialog answers, so the next save click is accepted.
        savecounter = 0
    End Sub

    ''' <summary>
    ''' Acts on the count of changes, not on the new CheckState. For example, checking runs autofill
    ''' and sets the counter to 1, and unchecking then blanks the grid and sets it to 0. A change
    ''' made by code, such as the unchecking in the save handler, counts the same way.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        If checkboxcounter = 0 Then
            autofill()
            checkboxcounter = checkboxcounter + 1
        Else
            ' Blanking here also zeroes the integer copies, unlike autofill, which sets only the
            ' texts.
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
    ''' Loads up to three stored rows of this exercise's most recent date into the grid. It
    ''' blanks the boxes first but leaves the textboxNValue fields as they were.
    ''' </summary>
    Sub autofill()
        ' Counts result rows from 1. After the loop, 1 means the query returned no row.
        Dim setcounter As Integer = 1
        ' The query filters on this value, so it must match the exercise name that the save
        ' handler writes.
        thisexercise = "Barbell Shrugs"
        ' Zeroing first means that grid rows with no matching result end up as 0 and are shown
        ' blank below.
        SET1 = 0
        WEIGHT1 = 0
        REPS1 = 0
        SET2 = 0
        WEIGHT2 = 0
        REPS2 = 0
        SET3 = 0
        WEIGHT3 = 0
        REPS3 = 0
        ' Blanks the boxes before the database is read, so a failed or empty query never leaves
        ' old digits in the grid.
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""


        'load values

        Dim connx As New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        ' This connection is opened directly, not inside a Try block.
        connx.Open()
        ' Rows sort newest date first, then newest row first, so the first three rows are the
        ' last save, its third grid row first. A row saved blank (0,0,0) is read too.
        ' Example: one day saved as 1/100/10 with rows 2 and 3 blank gives (0,0,0), (0,0,0),
        ' (1,100,10), shown in grid rows 3, 2 and 1. The query has no user_name filter.
        Dim sql As String = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        sql = sql + "(exercise = ?"
        sql = sql + ") " & " ORDER BY date DESC,exercise_id DESC"
        Dim cmmd As New SqlCeCommand(sql, connx)
        cmmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        cmmd.Parameters("exercise").Value = thisexercise
        Dim reader As SqlCeDataReader = cmmd.ExecuteReader
        ' setcounter picks the grid row for each result. Rows after the third are read but not
        ' used, and a row of an earlier date ends the loop.
        Dim lastDate As Date
        Do While reader.Read
            ' lastDate is set from the first row only, and AndAlso skips the comparison for that
            ' row. For example, with two saves on the same day, six rows share that date, and the
            ' first three read are the later save's rows three, two and one.
            If setcounter > 1 AndAlso CType(reader("date"), Date) <> lastDate Then Exit Do
            If setcounter = 3 Then
                SET1 = CType(reader("set_number"), Integer)
                WEIGHT1 = CType(reader("weight"), Integer)
                REPS1 = CType(reader("reps"), Integer)

            ElseIf setcounter = 2 Then
                SET2 = CType(reader("set_number"), Integer)
                WEIGHT2 = CType(reader("weight"), Integer)
                REPS2 = CType(reader("reps"), Integer)

            ElseIf setcounter = 1 Then
                ' Records the date of the newest matching row, which every later row must equal.
                lastDate = CType(reader("date"), Date)
                SET3 = CType(reader("set_number"), Integer)
                WEIGHT3 = CType(reader("weight"), Integer)
                REPS3 = CType(reader("reps"), Integer)
            End If
            setcounter = setcounter + 1

        Loop
        ' The reader is closed before its connection. The data has already been copied into the
        ' SET, WEIGHT and REPS fields.
        reader.Close()
        connx.Close()

        ' No row read is taken as no history. The boxes stay blank below.
        If setcounter = 1 Then
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
        End If
        ' Each value is turned into text. The comparison below converts that text back to a
        ' number, so "0" equals 0 and the box is blanked; for example, WEIGHT2 = 0 leaves TextBox5
        ' empty, while 135 shows "135".
        TextBox1.Text = CType(SET1, String)
        If TextBox1.Text = 0 Then
            TextBox1.Text = ""
        End If
        TextBox2.Text = CType(WEIGHT1, String)
        If TextBox2.Text = 0 Then
            TextBox2.Text = ""
        End If
        TextBox3.Text = CType(REPS1, String)
        If TextBox3.Text = 0 Then
            TextBox3.Text = ""
        End If

        TextBox4b.Text = CType(SET2, String)
        If TextBox4b.Text = 0 Then
            TextBox4b.Text = ""
        End If
        TextBox5.Text = CType(WEIGHT2, String)
        If TextBox5.Text = 0 Then
            TextBox5.Text = ""
        End If
        TextBox6.Text = CType(REPS2, String)
        If TextBox6.Text = 0 Then
            TextBox6.Text = ""
        End If

        TextBox7b.Text = CType(SET3, String)
        If TextBox7b.Text = 0 Then
            TextBox7b.Text = ""
        End If
        TextBox8.Text = CType(WEIGHT3, String)
        If TextBox8.Text = 0 Then
            TextBox8.Text = ""
        End If
        TextBox9.Text = CType(REPS3, String)
        If TextBox9.Text = 0 Then
            TextBox9.Text = ""
        End If
    End Sub
End Class
