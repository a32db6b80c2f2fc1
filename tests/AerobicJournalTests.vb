''' <summary>
''' Drives the Aerobic Training Journal screens end to end by clicking their controls and typing
''' through the on-screen keypad, then checks both what the screens show and what lands in the
''' database files. Every test enters through OpenPick, which calls Forget and FreshStart before
''' walking the menus, so each test begins afresh. OpenSheet and OpenRead build on OpenPick, and
''' OpenRead seeds two days of sessions and notes before the read form opens. Forms opened by a
''' click are taken from formTracker, stored values are read back with Scalar, and the strings
''' returned by Messages are compared with the message texts an action is expected to raise.
''' </summary>
Public Class AerobicJournalTests
    ''' <summary>
    ''' Holds the cardio exercise list, the sessions and the aerobic notes; the weight journal's
    ''' notes live in pww_dbase.sdf instead.
    ''' </summary>
    Private Const Cardio As String = "pww_cardio_dbase.sdf"

    <Fact>
    Public Sub Aerobic_Journal_sheet_saves_a_session_fills_the_last_and_keeps_its_list_and_notes()
        Dim sheet As Aerobics_Sheet = OpenSheet()
        Assert.Equal(18, sheet.cmbExercise.Items.Count) ' 19 seeded, Running twice

        sheet.cmbExercise.SelectedItem = "Treadmill"
        ' The six boxes take the values in the same order as the level, speed, duration, distance,
        ' max_hr and cals_burned values that OpenRead seeds.
        Keys(sheet, sheet.TextBox1, "3.5")
        Keys(sheet, sheet.TextBox2, "6.25")
        Keys(sheet, sheet.TextBox3, "30")
        Keys(sheet, sheet.TextBox4b, "2.75")
        Keys(sheet, sheet.TextBox5, "140")
        Keys(sheet, sheet.TextBox6, "300")
        Assert.Equal({"Your Treadmill session has been saved. Will you be adding more sessions for this exercise?"}, Messages(Sub() Click(sheet.PictureBox13)))
        ' The sheet is given no date, yet the saved row carries today's date.
        Assert.Equal(Date.Today, CDate(Scalar(Cardio, "SELECT date AS n FROM cardioworkout_ppc WHERE exercise = 'Treadmill'")))
        Assert.Equal(6.25D, CDec(Scalar(Cardio, "SELECT speed AS n FROM cardioworkout_ppc WHERE exercise = 'Treadmill'")))

        ' Level 4.5 is typed before PictureBox15 is clicked, but the MIN(level) check further down
        ' stays at 3.5, so this value never reaches a saved row.
        Keys(sheet, sheet.TextBox1, "4.5")
        Click(sheet.PictureBox15)
        ' Typing 1.5 after switching to Cycling yields exactly "1.5", so no earlier level text
        ' remains in the box.
        sheet.cmbExercise.SelectedItem = "Cycling"
        Keys(sheet, sheet.TextBox1, "1.5")
        Assert.Equal("1.5", sheet.TextBox1.Text)
        sheet.cmbExercise.SelectedItem = "Treadmill"
        Click(sheet.CheckBox1) ' Last Session
        ' Ticking Last Session refills all six boxes from the Treadmill session saved above, not
        ' from the 4.5 typed since.
        Assert.Equal({"3.5", "6.25", "30", "2.75", "140", "300"}, {sheet.TextBox1.Text, sheet.TextBox2.Text, sheet.TextBox3.Text, sheet.TextBox4b.Text, sheet.TextBox5.Text, sheet.TextBox6.Text})
        ' Focus is on the refilled distance box: "2.75", then the point key adds nothing, then 5
        ' is appended, giving "2.755".
        Keys(sheet, sheet.TextBox4b, ".5") ' the filled 2.75 keeps its one point
        Messages(Sub() Click(sheet.PictureBox13))
        ' The second save kept level 3.5 from the refill, and its distance of 2.755 is now the
        ' largest in the table.
        Assert.Equal({3.5D, 2.755D}, {CDec(Scalar(Cardio, "SELECT MIN(level) AS n FROM cardioworkout_ppc")), CDec(Scalar(Cardio, "SELECT MAX(distance) AS n FROM cardioworkout_ppc"))})
        ' The first click clears the tick, so the second click fills the boxes anew.
        Click(sheet.CheckBox1)
        Click(sheet.CheckBox1) ' Last Session gives the second session of the day
        Assert.Equal("2.755", sheet.TextBox4b.Text)

        ' Rowing is added through newEx and Button1; the messages raised by that step are not
        ' checked.
        sheet.newEx.Text = "Rowing"
        Messages(Sub() sheet.Button1.PerformClick())
        sheet.Button2.PerformClick()
        Assert.Contains("Rowing", sheet.cmbExercise.Items.Cast(Of String))
        ' Picking Rowing in the second list asks for confirmation and then reports the deletion,
        ' as the two captured texts show.
        Assert.Equal({"Permanently delete Rowing from the exercise list?", "The exercise has been deleted."}, Messages(Sub() sheet.cmbExercise2.SelectedItem = "Rowing"))
        Assert.DoesNotContain("Rowing", sheet.cmbExercise.Items.Cast(Of String))

        ' A date is chosen before Worsheetbtn is pressed, because without one that button only
        ' shows the message checked in the last test.
        sheet.Button6.PerformClick()
        Dim notes As aerobic_journal_addnotes = formTracker.frm_aerobic_journal_addnotes
        notes.cmbDate.SelectedIndex = 0
        notes.Worsheetbtn.PerformClick()
        notes.TextBox2.Text = "Felt strong"
        Messages(Sub() notes.Button2.PerformClick())
        ' Only one note exists after a fresh start, so the unfiltered query reads the note just
        ' saved.
        Assert.Equal("Felt strong", Scalar(Cardio, "SELECT words AS n FROM aerobic_notes"))
    End Sub

    <Fact>
    Public Sub Aerobic_Journal_shows_a_date_an_exercise_and_the_notes()
        Dim read As AerobicJournalRead = OpenRead()

        read.Button1.PerformClick()
        Dim dates As aerobic_journal_dates = formTracker.frm_aerobic_journal_dates
        ' Index 1 is yesterday, as the text box check shows, so the date list puts today first.
        dates.cmbDate.SelectedIndex = 1
        Assert.Equal(Date.Today.AddDays(-1).ToLongDateString(), dates.TextBox1.Text)
        ' Cycling is listed before Treadmill, although OpenRead inserted Treadmill first.
        Assert.Equal({"Cycling", "Treadmill"}, dates.lvwOrder.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        ' This is yesterday's Treadmill row, with level 2.5 and 200 calories alongside the shared
        ' speed, duration, distance and heart rate.
        Assert.Equal({"Treadmill", "2.5", "6.25", "30", "2.75", "140", "200"}, dates.lvwOrder.Items(1).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(i) i.Text))

        read.Button2.PerformClick()
        Dim exercises As aerobic_journal_exercises = formTracker.frm_aerobic_journal_exercises
        exercises.cmbDate.SelectedItem = "Treadmill"
        ' The second column holds the level: yesterday's 2.5 comes before today's 1.5.
        Assert.Equal({"2.5", "1.5"}, exercises.lvwOrder.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))

        read.Button5.PerformClick()
        Dim notes As aerobic_journal_viewnotes = formTracker.frm_aerobic_journal_viewnotes
        notes.cmbDate.SelectedIndex = 1
        ' Index 1 again means yesterday, whose note is Easy day.
        Assert.Equal("Easy day", notes.TextBox2.Text)
    End Sub

    <Fact>
    Public Sub Aerobic_Journal_edits_an_entry_and_erases_an_entry_and_a_date()
        Dim read As AerobicJournalRead = OpenRead()

        read.Button6.PerformClick()
        Dim edit As aerobicJournal_EditEntry = formTracker.frm_aerobicJournal_EditEntry
        ' Index 1 is yesterday, so Button2 loads yesterday's Treadmill session, whose level is
        ' 2.5.
        edit.cmbDate.SelectedIndex = 1
        edit.cmbExercise.SelectedItem = "Treadmill"
        Messages(Sub() edit.Button2.PerformClick())
        Assert.Equal("2.5", edit.TextBox1.Text)
        ' The saved level is 7.5 rather than 2.575, so the loaded 2.5 is cleared before typing, as
        ' PictureBox12 also does for the focused TextBox3 below.
        Click(edit.PictureBox12)
        Keys(edit, edit.TextBox1, "7.5")
        Keys(edit, edit.TextBox2, ".5") ' the loaded 6.25 keeps its one point
        edit.TextBox3.Focus()
        Click(edit.PictureBox12)
        ' TextBox3 was emptied, and typing the point first gives "0.5" because a zero is put
        ' before a leading point.
        Keys(edit, edit.TextBox3, ".5")
        Assert.Equal({"6.255", "0.5"}, {edit.TextBox2.Text, edit.TextBox3.Text})
        Messages(Sub() Click(edit.PictureBox13))
        ' A cals_burned value of 200 tells yesterday's Treadmill row apart from today's, which has
        ' 100.
        Assert.Equal(7.5D, CDec(Scalar(Cardio, "SELECT level AS n FROM cardioworkout_ppc WHERE exercise = 'Treadmill' AND cals_burned = 200")))

        read.Button4.PerformClick() ' Erase Entry: one exercise of today
        Dim entry As aerobic_journal_erase_exercise = formTracker.frm_aerobic_journal_erase_exercise
        entry.cmbDate.SelectedIndex = 0
        entry.cmbExercise.SelectedItem = "Cycling"
        Messages(Sub() entry.Button2.PerformClick())
        ' Four sessions were seeded, so removing today's Cycling leaves three.
        Assert.Equal(3, CInt(Scalar(Cardio, "SELECT COUNT(*) AS n FROM cardioworkout_ppc")))

        read.Button3.PerformClick() ' Erase Date: all of yesterday, its aerobic note too
        Dim page As aerobic_journal_erase_entry = formTracker.frm_aerobic_journal_erase_entry
        page.cmbDate.SelectedIndex = 1
        Messages(Sub() page.Button2.PerformClick())
        ' Yesterday's Treadmill and Cycling sessions are removed, leaving only today's Treadmill;
        ' afterwards the date list holds only today, and both the selection and the list are
        ' emptied.
        Assert.Equal(1, CInt(Scalar(Cardio, "SELECT COUNT(*) AS n FROM cardioworkout_ppc")))
        Assert.Equal({Date.Today}, page.cmbDate.Items.Cast(Of String).Select(Function(d) CDate(d)))
        Assert.Equal("", page.cmbDate.Text)
        Assert.Empty(page.lvwOrder.Items)
        ' Of the two aerobic notes only today's remains, while yesterday's weight journal note in
        ' the other database file is left untouched.
        Assert.Equal(1, CInt(Scalar(Cardio, "SELECT COUNT(*) AS n FROM aerobic_notes")))
        Assert.Equal("Weights", Scalar("pww_dbase.sdf", "SELECT words AS n FROM notes"))
    End Sub

    <Fact>
    Public Sub Aerobic_Journal_screens_say_what_is_missing_and_change_nothing()
        Dim read As AerobicJournalRead = OpenRead()
        ' The worksheet is opened from the same pick form that OpenRead left open.
        Click(formTracker.frm_AerobicJournalPick.PictureBox1)
        Dim sheet As Aerobics_Sheet = formTracker.frm_Aerobics_Sheet
        sheet.cmbExercise.SelectedItem = "Walking"
        ' Walking has no seeded sessions, so Last Session only reports that there is nothing to
        ' show.
        Assert.Equal({"Sorry, There are no entries to display for this exercise."}, Messages(Sub() Click(sheet.CheckBox1)))
        Assert.Equal({"Please enter a name for the new exercise."}, Messages(Sub() sheet.Button1.PerformClick()))
        sheet.Button6.PerformClick()
        Assert.Equal({"Sorry, notes can only be added to specific dates. Please go back and select a date or save a worksheet."}, Messages(Sub() formTracker.frm_aerobic_journal_addnotes.Worsheetbtn.PerformClick()))

        read.Button6.PerformClick()
        Dim edit As aerobicJournal_EditEntry = formTracker.frm_aerobicJournal_EditEntry
        Assert.Equal({"Please select the date that you wish to edit."}, Messages(Sub() edit.Button2.PerformClick()))
        edit.cmbDate.SelectedIndex = 0
        Assert.Equal({"Please select the exercise that you wish to edit."}, Messages(Sub() edit.Button2.PerformClick()))

        read.Button4.PerformClick()
        Dim entry As aerobic_journal_erase_exercise = formTracker.frm_aerobic_journal_erase_exercise
        Assert.Equal({"Please select the date that you wish to delete."}, Messages(Sub() entry.Button2.PerformClick()))
        entry.cmbDate.SelectedIndex = 0
        Assert.Equal({"Please select the exercise that you wish to delete."}, Messages(Sub() entry.Button2.PerformClick()))

        read.Button3.PerformClick()
        Assert.Equal({"Please select the date that you wish to delete."}, Messages(Sub() formTracker.frm_aerobic_journal_erase_entry.Button2.PerformClick()))

        ' These counts equal what a fresh start plus OpenRead's seeding gives (19 exercises, four
        ' sessions and two notes), so none of the refused actions wrote anything.
        Assert.Equal(19, CInt(Scalar(Cardio, "SELECT COUNT(*) AS n FROM cardioex_ppc")))
        Assert.Equal(4, CInt(Scalar(Cardio, "SELECT COUNT(*) AS n FROM cardioworkout_ppc")))
        Assert.Equal(2, CInt(Scalar(Cardio, "SELECT COUNT(*) AS n FROM aerobic_notes")))
    End Sub

    ''' <summary>Starts afresh and opens Options > Training Journal > Aerobic Training Journal.</summary>
    Private Function OpenPick() As AerobicJournalPick
        Forget()
        FreshStart().MenuItem8.PerformClick()
        Click(formTracker.frm_PickJournal.PictureBox2)
        Return formTracker.frm_AerobicJournalPick
    End Function

    Private Function OpenSheet() As Aerobics_Sheet
        Click(OpenPick().PictureBox1)
        Return formTracker.frm_Aerobics_Sheet
    End Function

    ''' <summary>
    ''' Opens the journal's actions over a Treadmill and a Cycling session and a note on each of two
    ''' dates, yesterday and today, and a weight journal note for yesterday.
    ''' </summary>
    Private Function OpenRead() As AerobicJournalRead
        Dim pick As AerobicJournalPick = OpenPick()
        ' Today and yesterday each get a Treadmill session, a Cycling session and an aerobic note;
        ' yesterday's Treadmill has level 2.5 and 200 calories and today's has 1.5 and 100, which
        ' the tests use to tell the two apart.
        For Each day As Date In {Date.Today, Date.Today.AddDays(-1)}
            Dim yesterday As Boolean = day <> Date.Today
            ' The ? placeholders take the trailing arguments in order: date, level and calories.
            Run(Cardio, "INSERT INTO cardioworkout_ppc (date, exercise, level, speed, duration, distance, max_hr, cals_burned) VALUES (?, 'Treadmill', ?, 6.25, 30, 2.75, 140, ?)", day, If(yesterday, 2.5D, 1.5D), If(yesterday, 200, 100))
            Run(Cardio, "INSERT INTO cardioworkout_ppc (date, exercise, level, speed, duration, distance, max_hr, cals_burned) VALUES (?, 'Cycling', 4, 15.5, 45, 11.25, 150, 400)", day)
            Run(Cardio, "INSERT INTO aerobic_notes (date, words) VALUES (?, ?)", day, If(yesterday, "Easy day", "Hard day"))
        Next
        ' This note is read back in the erase-date test to show that erasing an aerobic date
        ' leaves the weight journal alone.
        Run("pww_dbase.sdf", "INSERT INTO notes (date, words) VALUES (?, 'Weights')", Date.Today.AddDays(-1))
        Click(pick.PictureBox2)
        Return formTracker.frm_AerobicJournalRead
    End Function

    ''' <summary>Focuses the box and presses the keypad: PictureBox1 to 9, 10 for 0, 14 for the point.</summary>
    Private Sub Keys(ByVal form As Form, ByVal box As TextBox, ByVal typed As String)
        box.Focus()
        For Each k As Char In typed
            ' Each character maps to a keypad picture: "7" gives AscW("7") minus AscW("0"), which
            ' is 7, so typing "2.5" clicks pictures 2, 14 and 5.
            Click(Key(form, If(k = "."c, 14, If(k = "0"c, 10, AscW(k) - AscW("0"c)))))
        Next
    End Sub
End Class
