' Runs a data-entry form for three lines of a decline bench press workout, each line being a set
' number, a weight and a rep count held in nine text boxes. Picture boxes act as an on-screen
' keypad: digit presses append to the focused box, one press steps focus to the next box, one
' clears and one saves. Saving creates the SQL Server Compact file and table on first use, then
' inserts one row per line. The check box toggles between loading the newest saved lines back
' through autofill and blanking the form, and the clrcounter, savecounter and checkboxcounter
' fields carry state between these handlers.
Imports System.IO
Imports System.Data.SqlServerCe

Partial Public Class Decline_Bench_Press_Sheet

    ' Code for Decline Bench Press Sheet Form
    Dim textbox1Value As Integer
    ''' <summary>
    ''' Each textbox…Value field, starting with the one above, holds the integer last parsed from
    ''' the text box of the same name. The keypad, clear and post-save reset code keep it in step
    ''' with the text, but autofill sets only the text, so the save handler re-parses all nine boxes
    ''' before it uses any of these values.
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
    ''' State of the two-press clear. At 0, the next clear press empties only the focused box; at 1,
    ''' the previous press just did that, so the next clear empties all nine boxes. Any digit press
    ''' or any box gaining focus sets it back to 0.
    ''' </summary>
    Dim clrcounter As Integer = 0
    ''' <summary>
    ''' Set to 1 while a save runs and back to 0 when the save fails or finishes; the save handler
    ''' does nothing while it is 1.
    ''' </summary>
    Dim savecounter As Integer = 0

    ''' <summary>
    ''' These values are written into every inserted row. The save handler assigns them just before
    ''' the inserts, and autofill reuses thisexercise as its query filter.
    ''' </summary>
    Dim user_name As String
    Dim workout_date As Date
    Dim thisexercise As String
    ''' <summary>
    ''' Values bound to the three inserts: the 1 fields come from TextBox1 to 3, the 2 fields from
    ''' TextBox4b to 6, and the 3 fields from TextBox7b to 9, each as set number, weight and reps.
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
    ''' Counts the check-state changes handled so far, as 0 or 1. At 0 the next change runs
    ''' autofill; at 1 the next change blanks the form. It follows the handler's own toggling, not
    ''' CheckBox1's actual checked value.
    ''' </summary>
    Dim checkboxcounter As Integer = 0
    ''' <summary>
    ''' These hold the last values read by autofill, which sets them to 0 first.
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
    ''' Application.Run shows a new instance of this form and keeps its message loop going until
    ''' that form is closed.
    ''' </summary>
    Shared Sub Main()
        Application.Run(New Decline_Bench_Press_Sheet())
    End Sub

    ''' <summary>
    ''' Opens a fresh workout wizard window and records it in formTracker.frmWorkoutWizard. Any
    ''' instance already held there is closed first, so only the newly created one stays referenced.
    ''' This form itself is left open.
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
    ''' The keypad handlers act only on a focused box, so without this focus the first digit pressed
    ''' would change nothing.
    ''' </summary>
    Private Sub Decline_Bench_Press_Sheet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Put focus into first textbox for exercise input
        TextBox1.Focus()
    End Sub


    ''' <summary>
    ''' Creates the database file and its Workout_ppc table the first time it is called, and returns
    ''' at once when the file already exists, which is why the save handler can call it before every
    ''' save. The exercise_id identity starts at 0 and rises by 1 per insert, which gives autofill
    ''' its insert order within a day. This form never writes the comment column.
    ''' </summary>
    Private Sub CreateDatabase()
        ' Only the file's presence is checked; a file that exists without the table is left as it
        ' is.
        If File.Exists("\My Documents\pww_dbase.sdf") Then
            Exit Sub
        End If
        Dim engine As SqlCeEngine
        engine = New SqlCeEngine("data source=\My Documents\pww_dbase.sdf")
        engine.CreateDatabase()
        Dim connmain As SqlCeConnection
        connmain = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")
        connmain.Open()
        Dim strsql As String
        ' user_name, exercise and comment are fixed-length nchar columns, and the save and
        ' autofill bind parameters of the matching sizes, 30 and 35.
        strsql = "CREATE TABLE Workout_ppc (exercise_id int IDENTITY(0,1) Primary Key NOT NULL,user_name nchar(30),date datetime,exercise nchar(35),set_number int,weight int,reps int,comment nchar(255))"
        Dim cmdmain As SqlCeCommand
        cmdmain = New SqlCeCommand(strsql, connmain)
        cmdmain.CommandType = CommandType.Text
        cmdmain.ExecuteNonQuery()
        connmain.Close()
    End Sub

    ''' <summary>
    ''' Keypad digit 1. It appends '1' to whichever of the nine boxes has focus, then re-parses that
    ''' box into its textbox…Value field. At most one branch runs, because only one control holds
    ''' focus at a time. With no box focused, the press changes no text but still resets the
    ''' two-press clear.
    ''' </summary>
    Private Sub PictureBox1_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

        clrcounter = 0

        If TextBox1.Focused = True Then
            ' The text is built as a string and then read back as a number, so entering 0 then 1
            ' shows '01' while the field holds 1.
            TextBox1.Text = TextBox1.Text + "1"
            ' Caps entry at 10000: when the appended text goes above it, the box restarts with
            ' just the new digit. For example, '1000' then 1 gives '10001', which is above 10000,
            ' so the box becomes '1' and textbox1Value becomes 1.
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "1"
            End If
            ' For text built on the keypad, the value is at most 10000 after the cap, well within
            ' Integer range.
            textbox1Value = CInt(TextBox1.Text)
        End If

        ' The same append, cap and re-parse steps are repeated for each box in line order, and
        ' only the box that has focus is touched.
        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "1"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "1"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "1"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "1"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        ' TextBox4b starts the second line; its weight and reps are in TextBox5 and TextBox6.
        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "1"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "1"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "1"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "1"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "1"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "1"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        ' TextBox7b starts the third line; TextBox8 and TextBox9 hold its weight and reps.
        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "1"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "1"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "1"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "1"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "1"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "1"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Keypad digit 2, with the same focused-box append, 10000 cap and re-parse as digit 1. For
    ''' example, '999' then 2 gives '9992', which is kept; '1000' then 2 gives '10002', so the box
    ''' restarts as '2'.
    ''' </summary>
    Private Sub PictureBox2_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click

        clrcounter = 0

        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "2"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "2"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "2"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "2"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "2"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "2"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "2"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "2"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "2"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "2"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "2"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "2"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "2"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "2"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "2"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "2"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "2"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "2"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Keypad digit 3. For example, '50' then 3 gives '503' and the focused box's field becomes
    ''' 503; a further 3 gives '5033', which is still under the cap.
    ''' </summary>
    Private Sub PictureBox3_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click

        clrcounter = 0

        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "3"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "3"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "3"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "3"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "3"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "3"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "3"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "3"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "3"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "3"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "3"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "3"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "3"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "3"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "3"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "3"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "3"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "3"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Keypad digit 4. Like every digit key, it returns clrcounter to 0, so a clear press right
    ''' after it empties only the focused box.
    ''' </summary>
    Private Sub PictureBox4_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click

        clrcounter = 0

        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "4"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "4"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "4"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "4"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "4"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "4"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "4"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "4"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "4"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "4"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "4"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "4"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "4"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "4"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "4"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "4"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "4"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "4"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Keypad digit 5. For example, '2000' then 5 gives '20005', which is above 10000, so the box
    ''' shows '5' and its field holds 5.
    ''' </summary>
    Private Sub PictureBox5_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click

        clrcounter = 0

        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "5"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "5"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "5"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "5"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "5"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "5"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "5"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "5"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "5"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "5"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "5"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "5"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "5"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "5"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "5"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "5"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "5"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "5"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Keypad digit 6. On an empty box, '' then 6 gives '6', and the focused box's field becomes 6.
    ''' </summary>
    Private Sub PictureBox6_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click

        clrcounter = 0

        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "6"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "6"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "6"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "6"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "6"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "6"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "6"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "6"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "6"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "6"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "6"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "6"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "6"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "6"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "6"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "6"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "6"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "6"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Keypad digit 7. Any entry from 1000 upward goes above the cap with this digit: '1001' then 7
    ''' gives '10017', so the box restarts as '7'.
    ''' </summary>
    Private Sub PictureBox7_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox7.Click

        clrcounter = 0

        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "7"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "7"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "7"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "7"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "7"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "7"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "7"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "7"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "7"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "7"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "7"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "7"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "7"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "7"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "7"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "7"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "7"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "7"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Keypad digit 8. For example, '12' then 8 gives '128'. The cap is tested on the numeric
    ''' value, so leading zeros do not count against it.
    ''' </summary>
    Private Sub PictureBox8_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox8.Click

        clrcounter = 0

        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "8"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "8"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "8"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "8"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "8"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "8"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "8"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "8"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "8"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "8"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "8"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "8"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "8"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "8"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "8"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "8"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "8"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "8"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Keypad digit 9. For example, '999' then 9 gives '9999', still under the cap; any further
    ''' digit pushes it above 10000 and restarts the box.
    ''' </summary>
    Private Sub PictureBox9_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox9.Click

        clrcounter = 0

        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "9"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "9"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "9"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "9"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "9"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "9"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "9"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "9"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "9"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "9"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "9"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "9"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "9"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "9"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "9"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "9"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "9"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "9"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Appends 0 to the focused box. For example, '1000' then 0 gives '10000', which equals the cap
    ''' and is kept. A further 0 gives '100000', so the box restarts as '0' and its field as 0.
    ''' </summary>
    Private Sub PictureBox10_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox10.Click

        clrcounter = 0

        If TextBox1.Focused = True Then
            TextBox1.Text = TextBox1.Text + "0"
            If CDbl(TextBox1.Text) > 10000 Then
                TextBox1.Text = "0"
            End If
            textbox1Value = CInt(TextBox1.Text)
        End If

        If TextBox2.Focused = True Then
            TextBox2.Text = TextBox2.Text + "0"
            If CDbl(TextBox2.Text) > 10000 Then
                TextBox2.Text = "0"
            End If
            textbox2Value = CInt(TextBox2.Text)
        End If

        If TextBox3.Focused = True Then
            TextBox3.Text = TextBox3.Text + "0"
            If CDbl(TextBox3.Text) > 10000 Then
                TextBox3.Text = "0"
            End If
            textbox3Value = CInt(TextBox3.Text)
        End If

        If TextBox4b.Focused = True Then
            TextBox4b.Text = TextBox4b.Text + "0"
            If CDbl(TextBox4b.Text) > 10000 Then
                TextBox4b.Text = "0"
            End If
            textbox4bValue = CInt(TextBox4b.Text)
        End If

        If TextBox5.Focused = True Then
            TextBox5.Text = TextBox5.Text + "0"
            If CDbl(TextBox5.Text) > 10000 Then
                TextBox5.Text = "0"
            End If
            textbox5Value = CInt(TextBox5.Text)
        End If

        If TextBox6.Focused = True Then
            TextBox6.Text = TextBox6.Text + "0"
            If CDbl(TextBox6.Text) > 10000 Then
                TextBox6.Text = "0"
            End If
            textbox6Value = CInt(TextBox6.Text)
        End If

        If TextBox7b.Focused = True Then
            TextBox7b.Text = TextBox7b.Text + "0"
            If CDbl(TextBox7b.Text) > 10000 Then
                TextBox7b.Text = "0"
            End If
            textbox7bValue = CInt(TextBox7b.Text)
        End If

        If TextBox8.Focused = True Then
            TextBox8.Text = TextBox8.Text + "0"
            If CDbl(TextBox8.Text) > 10000 Then
                TextBox8.Text = "0"
            End If
            textbox8Value = CInt(TextBox8.Text)
        End If

        If TextBox9.Focused = True Then
            TextBox9.Text = TextBox9.Text + "0"
            If CDbl(TextBox9.Text) > 10000 Then
                TextBox9.Text = "0"
            End If
            textbox9Value = CInt(TextBox9.Text)
        End If

    End Sub

    ''' <summary>
    ''' Two-stage clear. With clrcounter at 0, it empties only the focused box, zeroes that box's
    ''' field and sets clrcounter to 1. A second press, with no digit or focus change in between,
    ''' finds 1 and empties all nine boxes, then moves focus to TextBox1.
    ''' </summary>
    Private Sub PictureBox12_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox12.Click

        ' The whole-form clear is tested before the per-box blocks below, so those blocks still
        ' run in the same press. If TextBox1 then has focus, its block sets clrcounter back to 1,
        ' and a further press clears everything again.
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
            TextBox1.Focus()
        End If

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
    ''' Moving focus into any of the nine boxes, whether by tap or by the advance key, returns the
    ''' clear to its first stage. As a result, the first clear press in a newly focused box empties
    ''' only that box.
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
    ''' Advance key: moves focus one box along the order TextBox1, 2, 3, 4b, 5, 6, 7b, 8, 9 and
    ''' wraps from TextBox9 back to TextBox1. With no box focused, nothing moves.
    ''' </summary>
    Private Sub PictureBox11_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox11.Click

        ' PBsubroutinecomplete stops the checks after the first move. Once a Focus call takes
        ' effect, the next box reports Focused, so without the flag a press in TextBox1 would pass
        ' focus to TextBox2, then the next check would move it to TextBox3, and so on round to
        ' TextBox1 again.
        Dim PBsubroutinecomplete As Integer = 0

        If TextBox1.Focused = True And PBsubroutinecomplete = 0 Then
            TextBox2.Focus()
            PBsubroutinecomplete = 1
        End If

        If TextBox2.Focused = True And PBsubroutinecomplete = 0 Then
            TextBox3.Focus()
            PBsubroutinecomplete = 1
        End If

        If TextBox3.Focused = True And PBsubroutinecomplete = 0 Then
            TextBox4b.Focus()
            PBsubroutinecomplete = 1
        End If

        If TextBox4b.Focused = True And PBsubroutinecomplete = 0 Then
            TextBox5.Focus()
            PBsubroutinecomplete = 1
        End If

        If TextBox5.Focused = True And PBsubroutinecomplete = 0 Then
            TextBox6.Focus()
            PBsubroutinecomplete = 1
        End If

        If TextBox6.Focused = True And PBsubroutinecomplete = 0 Then
            TextBox7b.Focus()
            PBsubroutinecomplete = 1
        End If

        If TextBox7b.Focused = True And PBsubroutinecomplete = 0 Then
            TextBox8.Focus()
            PBsubroutinecomplete = 1
        End If

        If TextBox8.Focused = True And PBsubroutinecomplete = 0 Then
            TextBox9.Focus()
            PBsubroutinecomplete = 1
        End If

        ' This check comes last, so the flag set by any earlier move keeps the wrap from firing in
        ' the same press.
        If TextBox9.Focused = True And PBsubroutinecomplete = 0 Then
            TextBox1.Focus()
            PBsubroutinecomplete = 1
        End If

    End Sub

    ''' <summary>
    ''' Save key: makes sure the database exists, turns blank boxes into 0, reads the nine values,
    ''' and inserts one row per line with today's date and the fixed user and exercise names. It
    ''' then asks whether more sets follow. Either answer blanks the form and unchecks CheckBox1,
    ''' and No also hides the form.
    ''' </summary>
    Private Sub PictureBox13_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox13.Click

        'save code for this exercise
        CreateDatabase()

        ' The guard blocks a nested save. It is reset on both the failure path and the success
        ' path, so the next press can save again.
        If savecounter = 0 Then
            savecounter = 1

            ' Blank boxes become '0' so that the CInt calls below have text to parse, since CInt
            ' of an empty string fails. A line left blank is therefore stored as a row of 0, 0, 0.
            If TextBox1.Text = "" Then
                TextBox1.Text = CStr(0)
            End If

            If TextBox2.Text = "" Then
                TextBox2.Text = CStr(0)
            End If

            If TextBox3.Text = "" Then
                TextBox3.Text = CStr(0)
            End If

            If TextBox4b.Text = "" Then
                TextBox4b.Text = CStr(0)
            End If

            If TextBox5.Text = "" Then
                TextBox5.Text = CStr(0)
            End If

            If TextBox6.Text = "" Then
                TextBox6.Text = CStr(0)
            End If

            If TextBox7b.Text = "" Then
                TextBox7b.Text = CStr(0)
            End If

            If TextBox8.Text = "" Then
                TextBox8.Text = CStr(0)
            End If

            If TextBox9.Text = "" Then
                TextBox9.Text = CStr(0)

            End If

            ' The values are re-read from the text rather than taken from the fields, because
            ' autofill fills the boxes without updating the fields.
            textbox1Value = CInt(TextBox1.Text)
            textbox2Value = CInt(TextBox2.Text)
            textbox3Value = CInt(TextBox3.Text)
            textbox4bValue = CInt(TextBox4b.Text)
            textbox5Value = CInt(TextBox5.Text)
            textbox6Value = CInt(TextBox6.Text)
            textbox7bValue = CInt(TextBox7b.Text)
            textbox8Value = CInt(TextBox8.Text)
            textbox9Value = CInt(TextBox9.Text)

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


            ' Date.Today has no time part, so every save on one day stores the same date. Autofill
            ' then orders that day's rows by exercise_id.
            workout_date = Date.Today

            Dim Result As MsgBoxResult

            ' Every row gets this fixed user name, and autofill does not filter on user_name.
            user_name = "xxx"
            ' This name is the key autofill queries on, so it must match the string set in
            ' autofill exactly.
            thisexercise = "Decline Bench Press"

            ' Declared outside the Try so that the Finally block can reach it.
            Dim prodconnection As SqlCeConnection = Nothing

            Try
                prodconnection = New SqlCeConnection("Data Source =\My Documents\pww_dbase.sdf")
                ' All three commands share this one connection, which is opened once before the
                ' first insert and stays open for all three.
                Dim cmd As SqlCeCommand = prodconnection.CreateCommand()
                Dim cmd2 As SqlCeCommand = prodconnection.CreateCommand()
                Dim cmd3 As SqlCeCommand = prodconnection.CreateCommand()


                ' The '?' markers are positional, so the parameters must be added in the same
                ' order as the column list: user_name, date, exercise, set_number, weight, reps.
                cmd.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"

                cmd.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                cmd.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                cmd.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                cmd.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                cmd.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                cmd.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                cmd.Parameters("user_name").Value = user_name
                cmd.Parameters("date").Value = workout_date
                cmd.Parameters("exercise").Value = thisexercise
                cmd.Parameters("set_number").Value = exSet1
                cmd.Parameters("weight").Value = exWeight1
                cmd.Parameters("reps").Value = exReps1

                ' The connection is opened only here; the commands need it open only when they
                ' execute, not while their parameters are set up.
                prodconnection.Open()
                cmd.ExecuteNonQuery()

                ' The second line's insert runs after the first, so its row gets the next
                ' exercise_id.
                cmd2.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"

                cmd2.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                cmd2.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                cmd2.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                cmd2.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                cmd2.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                cmd2.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                cmd2.Parameters("user_name").Value = user_name
                cmd2.Parameters("date").Value = workout_date
                cmd2.Parameters("exercise").Value = thisexercise
                cmd2.Parameters("set_number").Value = exSet2
                cmd2.Parameters("weight").Value = exWeight2
                cmd2.Parameters("reps").Value = exReps2

                cmd2.ExecuteNonQuery()

                ' The third line is inserted last, so its row gets the highest exercise_id of this
                ' save and autofill reads it first.
                cmd3.CommandText = "Insert Into workout_ppc(user_name,date,exercise,set_number,weight,reps) Values (?,?,?,?,?,?)"

                cmd3.Parameters.Add(New SqlCeParameter("user_name", SqlDbType.NChar, 30))
                cmd3.Parameters.Add(New SqlCeParameter("date", SqlDbType.DateTime))
                cmd3.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
                cmd3.Parameters.Add(New SqlCeParameter("set_number", SqlDbType.Int))
                cmd3.Parameters.Add(New SqlCeParameter("weight", SqlDbType.Int))
                cmd3.Parameters.Add(New SqlCeParameter("reps", SqlDbType.Int))

                cmd3.Parameters("user_name").Value = user_name
                cmd3.Parameters("date").Value = workout_date
                cmd3.Parameters("exercise").Value = thisexercise
                cmd3.Parameters("set_number").Value = exSet3
                cmd3.Parameters("weight").Value = exWeight3
                cmd3.Parameters("reps").Value = exReps3

                cmd3.ExecuteNonQuery()

            Catch SQLEx As SqlCeException
                ' On a database error, the user sees the message, savecounter is reset so the save
                ' can be retried, and Exit Sub skips the success prompt; the Finally block still
                ' runs. Rows already inserted by earlier commands in this save stay stored, since
                ' no transaction wraps the three inserts.
                MsgBox("Your " & thisexercise & " sets could not be saved. " & SQLEx.Message, MsgBoxStyle.OkOnly, "Workout Wizard")
                savecounter = 0
                Exit Sub
            Finally
                ' Closing only when the connection is open covers a failure that happens before
                ' Open ran.
                If prodconnection.State = ConnectionState.Open Then
                    prodconnection.Close()
                End If
            End Try

            ' Yes keeps the form up for another three lines; No hides it.
            Result = MsgBox("Your " & thisexercise & " sets have been saved. Will you be adding more sets for this exercise?", MsgBoxStyle.YesNo, "Workout Wizard")

            If Result = MsgBoxResult.Yes Then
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
                ' Unchecking a checked box raises CheckStateChanged. With checkboxcounter at 1
                ' from the earlier autofill, that handler blanks the boxes again and sets the
                ' counter back to 0, keeping the toggle in step. If the box was already unchecked,
                ' no event fires.
                CheckBox1.CheckState = CheckState.Unchecked
                TextBox1.Focus()
            End If

            If Result = MsgBoxResult.No Then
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
                ' Hide keeps this instance and its fields, so showing the form again resumes with
                ' the counters as they stand here.
                Me.Hide()
            End If
            ' Reached after either answer, so the next press of the save key can start a new save.
            savecounter = 0
        End If
    End Sub

    ''' <summary>
    ''' A toggle driven by checkboxcounter rather than by CheckBox1's state. The first change loads
    ''' the last save through autofill; the next change blanks all nine boxes and fields and
    ''' refocuses TextBox1. For example, checking at counter 0 fills the form and sets 1, and
    ''' unchecking at counter 1 blanks it and sets 0.
    ''' </summary>
    Private Sub CheckBox1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckStateChanged
        If checkboxcounter = 0 Then
            autofill()
            ' The counter is raised only after autofill returns, so if autofill throws, for
            ' example before any save has created the database, the counter stays at 0.
            checkboxcounter = checkboxcounter + 1
            Exit Sub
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
    ''' Fills the three set lines from the three lines of the last save for this exercise.
    ''' The database file must already exist, and only the save handler creates it.
    ''' </summary>
    Public Sub autofill()
        Dim datareader As SqlCeDataReader
        Dim connection As SqlCeConnection
        Dim command As SqlCeCommand
        ' i is the count of rows read plus one: it is 1 before the first row, so i = 1 after the
        ' loop means nothing matched.
        Dim i As Integer = 1

        thisexercise = "Decline Bench Press"
        ' Zeroing these first means any line with no row to fill it ends up blank, because zeros
        ' are shown as empty boxes below.
        SET1 = 0
        WEIGHT1 = 0
        REPS1 = 0
        SET2 = 0
        WEIGHT2 = 0
        REPS2 = 0
        SET3 = 0
        WEIGHT3 = 0
        REPS3 = 0

        ' The boxes are blanked before the query, but the textbox…Value fields keep whatever they
        ' held.
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4b.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7b.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""

        connection = New SqlCeConnection("Data Source=\My Documents\pww_dbase.sdf")

        connection.Open()
        Dim querystring As String
        ' The 0, 0, 0 rows saved for blank lines are read too.
        querystring = "SELECT date,set_number,weight,reps FROM workout_ppc WHERE "
        querystring = querystring & "(exercise = ?"
        ' Identities rise with each insert, so sorting by exercise_id after date lists a save's
        ' rows in reverse insert order.
        querystring = querystring & ")  ORDER BY date DESC,exercise_id DESC"
        command = New SqlCeCommand(querystring, connection)
        ' Bound with the same nchar size that the save uses for the exercise column.
        command.Parameters.Add(New SqlCeParameter("exercise", SqlDbType.NChar, 35))
        command.Parameters("exercise").Value = thisexercise
        datareader = command.ExecuteReader()

        ' Only the first three rows of the newest date are kept; a row of an earlier date ends the
        ' loop. They are the last save, newest row first: after two saves of sets 1-3 and 4-6 on
        ' one day, only sets 4, 5 and 6 are shown, in lines 1, 2 and 3.
        Dim lastDate As Date
        Do While datareader.Read()
            ' The date test skips the first row, which sets lastDate; from the second row on, a
            ' different date ends the read. Rows past the third with the same date fall through
            ' every branch and are read but ignored.
            If i > 1 AndAlso CDate(datareader("date")) <> lastDate Then Exit Do
            If i = 3 Then
                SET1 = CInt(datareader("set_number"))
                WEIGHT1 = CInt(datareader("weight"))
                REPS1 = CInt(datareader("reps"))
            ElseIf i = 2 Then
                SET2 = CInt(datareader("set_number"))
                WEIGHT2 = CInt(datareader("weight"))
                REPS2 = CInt(datareader("reps"))
            ElseIf i = 1 Then
                ' lastDate is taken from the first, newest row, and every later row is compared
                ' with it.
                lastDate = CDate(datareader("date"))
                SET3 = CInt(datareader("set_number"))
                WEIGHT3 = CInt(datareader("weight"))
                REPS3 = CInt(datareader("reps"))
            End If
            i = i + 1
        Loop

        'reader done, close connection
        datareader.Close()
        connection.Close()

        ' This message shows only when no row was read.
        If i = 1 Then
            MsgBox("Sorry, There are no entries to display for this exercise.", MsgBoxStyle.OkOnly, "Workout Wizard")
        End If

        ' Each value is written as text, and any 0 is shown as an empty box, so a saved 0, 0, 0
        ' line, a line with no row and a true 0 all look the same. For example, SET1 = 1 shows
        ' '1', while WEIGHT1 = 0 leaves TextBox2 empty. When the no-entries message was shown, all
        ' nine boxes end up blank here.
        TextBox1.Text = CStr(SET1)
        If CDbl(TextBox1.Text) = 0 Then
            TextBox1.Text = ""
        End If
        TextBox2.Text = CStr(WEIGHT1)
        If CDbl(TextBox2.Text) = 0 Then
            TextBox2.Text = ""
        End If
        TextBox3.Text = CStr(REPS1)
        If CDbl(TextBox3.Text) = 0 Then
            TextBox3.Text = ""
        End If
        TextBox4b.Text = CStr(SET2)
        If CDbl(TextBox4b.Text) = 0 Then
            TextBox4b.Text = ""
        End If
        TextBox5.Text = CStr(WEIGHT2)
        If CDbl(TextBox5.Text) = 0 Then
            TextBox5.Text = ""
        End If
        TextBox6.Text = CStr(REPS2)
        If CDbl(TextBox6.Text) = 0 Then
            TextBox6.Text = ""
        End If
        TextBox7b.Text = CStr(SET3)
        If CDbl(TextBox7b.Text) = 0 Then
            TextBox7b.Text = ""
        End If
        TextBox8.Text = CStr(WEIGHT3)
        If CDbl(TextBox8.Text) = 0 Then
            TextBox8.Text = ""
        End If
        ' After autofill, the boxes hold the last save as text, and keypad digits append to it: a
        ' shown '120' followed by 5 becomes '1205'.
        TextBox9.Text = CStr(REPS3)
        If CDbl(TextBox9.Text) = 0 Then
            TextBox9.Text = ""
        End If

    End Sub

End Class
