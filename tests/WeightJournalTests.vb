''' <summary>
''' Drives the weight training journal screens through their own controls and checks both what the
''' screens show and what the journal database holds afterwards. Each screen is read back from the
''' formTracker field that the click opening it fills, so clicks must follow the order in which the
''' screens are reached. WeightJournal and the Squats test begin from deleted databases, so each
''' journal starts empty. Keypad and SaveToday enter sets as a user would, Messages answers every
''' message box and returns its texts for comparison, and Run writes rows under another date for the
''' screens to read back.
''' </summary>
Public Class WeightJournalTests
    ''' <summary>
    ''' File name of the workout journal database, passed to Scalar and Run.
    ''' </summary>
    Private Const Journal As String = "pww_dbase.sdf"

    ' Taps a number on a worksheet's keypad (PictureBox1-9, PictureBox10 is 0) into the focused box,
    ' then the next-box key (PictureBox11).
    Private Shared Sub Keypad(ByVal sheet As Form, ByVal ParamArray numbers() As String)
        For Each number As String In numbers
            For Each digit As Char In number
                ' Turns a digit character into its number, e.g. "7" gives 7; 0 maps to key 10
                ' below.
                Dim n As Integer = AscW(digit) - AscW("0"c)
                Click(Key(sheet, If(n = 0, 10, n)))
            Next
            ' The next-box key after each number moves input on, so Keypad(sheet, "1", "100",
            ' "10") fills set, weight and reps of one line.
            Click(Key(sheet, 11))
        Next
    End Sub

    Private Shared Function Texts(ByVal ParamArray boxes() As TextBox) As String
        ' Box texts joined with commas; an empty box leaves an empty field, as in ",,4".
        Return String.Join(",", boxes.Select(Function(b) b.Text))
    End Function

    Private Shared Function Rows(ByVal list As ListView) As String
        ' Each row is its trimmed subitems joined with commas, the first subitem being the item's
        ' own text, and rows are joined with semicolons, e.g. "Squats,1,160,9".
        Return String.Join(";", list.Items.Cast(Of ListViewItem).Select(Function(i) String.Join(",", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text.Trim()))))
    End Function

    Private Shared Sub Choose(ByVal list As ComboBox, ByVal name As String)
        ' Items are matched on trimmed text, since list entries can carry padding; First throws
        ' when no entry matches.
        list.SelectedItem = list.Items.Cast(Of Object).First(Function(i) CStr(i).Trim() = name)
    End Sub

    ' Options > Training Journal > Weight Training Journal, on a fresh start.
    Private Shared Function WeightJournal() As WeightJournalPick
        Forget()
        ' FreshStart deletes the three databases, so the journal opened here starts with no
        ' entries.
        FreshStart().MenuItem8.PerformClick()
        Click(formTracker.frm_PickJournal.PictureBox1)
        Return formTracker.frmWeightJournalPick
    End Function

    ' Saves set 1 of each exercise today on the Weight Training Journal worksheet.
    Private Shared Sub SaveToday(ByVal pick As WeightJournalPick, ByVal ParamArray sets()() As String)
        ' PictureBox3 of the pick screen opens the worksheet, read back from formTracker on the
        ' next line.
        Click(pick.PictureBox3)
        Dim sheet As WeightTrainingSheet = formTracker.frm_WeightTrainingSheet
        For Each saved() As String In sets
            sheet.cmbExercise.SelectedItem = saved(0)
            ' Each set array is exercise, weight and reps; the set number is always 1.
            sheet.TextBox1.Text = "1" : sheet.TextBox2.Text = saved(1) : sheet.TextBox3.Text = saved(2)
            ' Messages answers the save prompt, so the worksheet stays ready for the next
            ' exercise.
            Messages(Sub() Click(sheet.PictureBox13))
        Next
    End Sub

    <Fact>
    Public Sub Squats_worksheet_saves_three_sets_and_Last_Session_fills_them_back()
        FreshStart()
        ' Clearing the field makes the picture click create a new sheet instead of showing an old
        ' one.
        formTracker.frmSquats_Sheet = Nothing
        Dim page As New quad_exercises
        page.Show()
        Click(page.PictureBox2)
        Dim sheet As Squats_Sheet = formTracker.frmSquats_Sheet
        Assert.True(sheet.Visible)

        ' Last Session with an empty journal gives the no-entries message and fills nothing.
        Assert.Equal({"Sorry, There are no entries to display for this exercise."}, Messages(Sub() Click(sheet.CheckBox1)))
        ' Clicking again toggles the box back before the sets are typed.
        Click(sheet.CheckBox1)
        sheet.TextBox1.Focus()
        ' Nine numbers fill three lines of set, weight and reps; the save must then write three
        ' rows dated today.
        Keypad(sheet, "1", "100", "10", "2", "110", "8", "3", "120", "6")
        Assert.Equal({"Your Squats sets have been saved. Will you be adding more sets for this exercise?"}, Messages(Sub() Click(sheet.PictureBox13)))
        Assert.Equal(3, CInt(Scalar(Journal, "SELECT COUNT(*) AS n FROM workout_ppc WHERE exercise = 'Squats'")))
        Assert.Equal(Date.Today, CDate(Scalar(Journal, "SELECT MIN(date) AS n FROM workout_ppc")))

        ' With entries saved, Last Session shows no message and fills every box back as typed.
        Assert.Empty(Messages(Sub() Click(sheet.CheckBox1)))
        Assert.Equal("1,100,10,2,110,8,3,120,6", Texts(sheet.TextBox1, sheet.TextBox2, sheet.TextBox3, sheet.TextBox4b, sheet.TextBox5, sheet.TextBox6, sheet.TextBox7b, sheet.TextBox8, sheet.TextBox9))

        ' A second save the same day, its first line blank: Last Session shows that save alone.
        Click(sheet.CheckBox1)
        ' Input starts on the second line, so the first line of this save stays blank.
        sheet.TextBox4b.Focus()
        Keypad(sheet, "1", "90", "12", "2", "95", "11")
        Messages(Sub() Click(sheet.PictureBox13))
        Click(sheet.CheckBox1)
        ' Only the latest save of the day comes back, blank first line included, not a mix with
        ' the first save.
        Assert.Equal(",,,1,90,12,2,95,11", Texts(sheet.TextBox1, sheet.TextBox2, sheet.TextBox3, sheet.TextBox4b, sheet.TextBox5, sheet.TextBox6, sheet.TextBox7b, sheet.TextBox8, sheet.TextBox9))
    End Sub

    <Fact>
    Public Sub Weight_Training_Journal_worksheet_saves_any_exercise_keeps_its_own_list_and_adds_notes()
        Click(WeightJournal().PictureBox3)
        Dim sheet As WeightTrainingSheet = formTracker.frm_WeightTrainingSheet
        sheet.cmbExercise.SelectedItem = "Hammer Curls"
        Keypad(sheet, "1", "30", "12", "2", "35", "10", "3", "40", "8")
        Assert.Equal({"Your Hammer Curls sets have been saved. Will you be adding more sets for this exercise?"}, Messages(Sub() Click(sheet.PictureBox13)))
        Assert.Empty(Messages(Sub() Click(sheet.CheckBox1)))
        Assert.Equal("1,30,12,2,35,10,3,40,8", Texts(sheet.TextBox1, sheet.TextBox2, sheet.TextBox3, sheet.TextBox4b, sheet.TextBox5, sheet.TextBox6, sheet.TextBox7b, sheet.TextBox8, sheet.TextBox9))
        sheet.cmbExercise.SelectedItem = "Bench Press"
        Keypad(sheet, "1", "100", "10")
        Messages(Sub() Click(sheet.PictureBox13))
        Assert.Empty(Messages(Sub() Click(sheet.CheckBox1)))
        ' Bench Press had one set saved, so only its first line is filled: each exercise keeps its
        ' own sets.
        Assert.Equal("1,100,10,,,", Texts(sheet.TextBox1, sheet.TextBox2, sheet.TextBox3, sheet.TextBox4b, sheet.TextBox5, sheet.TextBox6))

        ' PictureBox15 opens the panel where a new exercise is named.
        Click(sheet.PictureBox15)
        sheet.newEx.Text = "Cable Curls"
        ' The expected text keeps the trailing space the screen adds.
        Assert.Equal({"Cable Curls has been added to your weight training exercise list. Would you like to use this worksheet now? "}, Messages(Sub() sheet.Button1.PerformClick()))
        Assert.Equal("Cable Curls", sheet.excLabel.Text)
        Click(sheet.PictureBox15)
        sheet.Button2.PerformClick()
        Assert.Contains("Cable Curls", sheet.cmbExercise.Items.Cast(Of Object).Select(Function(i) CStr(i).Trim()))
        ' Choosing in cmbExercise2 asks for confirmation, answered Yes, then confirms the
        ' deletion; both texts come back in order.
        Assert.Equal({"Permanently delete Cable Curls from the exercise list?", "The exercise has been deleted."}, Messages(Sub() Choose(sheet.cmbExercise2, "Cable Curls")))
        Assert.DoesNotContain("Cable Curls", sheet.cmbExercise.Items.Cast(Of Object).Select(Function(i) CStr(i).Trim()))

        sheet.Button6.PerformClick()
        Dim notes As journal_addnotes = formTracker.frmjournal_addnotes
        notes.cmbDate.SelectedIndex = 0
        notes.Worsheetbtn.PerformClick()
        notes.TextBox2.Text = "Felt strong"
        ' The date in the message is Date.Today in its default string form.
        Assert.Equal({"Your notes for " & Date.Today & " have been saved. Would you like to add another note for a different date?"}, Messages(Sub() notes.Button2.PerformClick()))
        Assert.Equal("Felt strong", CStr(Scalar(Journal, "SELECT words AS n FROM notes")).Trim())
        Assert.Equal(Date.Today, CDate(Scalar(Journal, "SELECT date AS n FROM notes")))
        notes.Worsheetbtn.PerformClick()
        notes.TextBox2.Text = "Felt stronger"
        Messages(Sub() notes.Button2.PerformClick())
        Assert.Equal("Felt stronger", CStr(Scalar(Journal, "SELECT words AS n FROM notes")).Trim())
        ' A second save on the same date replaces the note, so one row remains with the newer
        ' words.
        Assert.Equal(1, CInt(Scalar(Journal, "SELECT COUNT(*) AS n FROM notes")))
    End Sub

    <Fact>
    Public Sub Weight_journal_shows_dates_exercises_and_notes_then_edits_and_erases_entries()
        Dim pick As WeightJournalPick = WeightJournal()
        ' Two exercises are saved today, one set each.
        SaveToday(pick, {"Bench Press", "100", "10"}, {"Squats", "150", "8"})
        Dim earlier As Date = Date.Today.AddDays(-7)
        ' No screen saves under another day than today: the earlier day is written as the screens
        ' write it, its values as parameters.
        Run(Journal, "INSERT INTO workout_ppc (user_name, date, exercise, set_number, weight, reps) VALUES (?, ?, ?, ?, ?, ?)", "xxx", earlier, "Bench Press", 1, 90, 12)
        ' The earlier day gets a note but today has none, which the notes screen checks below.
        Run(Journal, "INSERT INTO notes (user_name, date, words) VALUES (?, ?, ?)", "xxx", earlier, "Light day")
        Click(pick.PictureBox2)
        Dim book As wts = formTracker.frmwts

        book.Button1.PerformClick()
        Dim dates As journal_dates = formTracker.frmjournal_dates
        Assert.Equal(2, dates.cmbDate.Items.Count)
        ' Index 0 holds today's date, whose rows list both exercises in save order.
        dates.cmbDate.SelectedIndex = 0
        Assert.Equal("Bench Press,1,100,10;Squats,1,150,8", Rows(dates.lvwOrder))

        book.Button2.PerformClick()
        Dim exercises As journal_exercises = formTracker.frmjournal_exercises
        Choose(exercises.cmbDate, "Bench Press")
        ' Bench Press sets of both days, the earlier 90 first, then today's 100.
        Assert.Equal({"1,90,12", "1,100,10"}, exercises.lvwOrder.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text & "," & i.SubItems(2).Text & "," & i.SubItems(3).Text))

        book.Button5.PerformClick()
        Dim viewNotes As journal_viewnotes = formTracker.frmjournal_viewnotes
        ' Index 0 is the earlier day, the only date with a note.
        viewNotes.cmbDate.SelectedIndex = 0
        Assert.Equal("Light day", viewNotes.TextBox2.Text.Trim())
        Assert.Equal(earlier.ToLongDateString(), viewNotes.TextBox1.Text)

        book.Button6.PerformClick()
        Dim edit As journal_edit_entries = formTracker.frmjournal_edit_entries
        edit.cmbDate.SelectedIndex = 0
        Choose(edit.cmbExercise, "Squats")
        ' Button2 asks to edit the chosen Squats entry; after Yes the boxes hold its saved set.
        Assert.StartsWith("Edit Squats entry made on ", Messages(Sub() edit.Button2.PerformClick()).Single())
        Assert.Equal("1,150,8", Texts(edit.TextBox1, edit.TextBox2, edit.TextBox3))
        edit.TextBox2.Text = "160" : edit.TextBox3.Text = "9"
        Assert.Equal({"Your Squats sets have been updated and saved. Will you be editing more sets for this exercise?"}, Messages(Sub() Click(edit.PictureBox13)))
        ' PictureBox15 returns to the choice, so reloading the entry proves the edit was stored.
        Click(edit.PictureBox15)
        Messages(Sub() edit.Button2.PerformClick())
        Assert.Equal("1,160,9", Texts(edit.TextBox1, edit.TextBox2, edit.TextBox3))
        dates.Button1.PerformClick()
        dates.cmbDate.SelectedIndex = 0
        ' After the edit the dates screen shows the new Squats weight and reps beside the
        ' unchanged Bench Press.
        Assert.Equal("Bench Press,1,100,10;Squats,1,160,9", Rows(dates.lvwOrder))

        book.Button4.PerformClick()
        Dim eraseEntry As journal_erase_exercise = formTracker.frmjournal_erase_exercise
        eraseEntry.cmbDate.SelectedIndex = 0
        Choose(eraseEntry.cmbExercise, "Bench Press")
        ' The last message is the confirmation that follows the Yes to the delete prompt.
        Assert.Equal("The entry has been deleted.", Messages(Sub() eraseEntry.Button2.PerformClick()).Last())
        dates.Button1.PerformClick()
        dates.cmbDate.SelectedIndex = 0
        Assert.Equal("Squats,1,160,9", Rows(dates.lvwOrder))

        book.Button3.PerformClick()
        Dim eraseDate As journal_erase_entry = formTracker.frmjournal_erase_entry
        ' Index 1 is the earlier day; deleting its page also removes its note, so the notes count
        ' falls to 0.
        eraseDate.cmbDate.SelectedIndex = 1
        Assert.Equal("The page has been deleted.", Messages(Sub() eraseDate.Button2.PerformClick()).Last())
        dates.Button1.PerformClick()
        Assert.Equal(1, dates.cmbDate.Items.Count)
        Assert.Equal(0, CInt(Scalar(Journal, "SELECT COUNT(*) AS n FROM notes")))
    End Sub

    <Fact>
    Public Sub Journal_screens_ask_for_their_choice_when_nothing_is_chosen_and_change_nothing()
        Dim pick As WeightJournalPick = WeightJournal()
        SaveToday(pick, {"Squats", "150", "8"})
        Dim sheet As WeightTrainingSheet = formTracker.frm_WeightTrainingSheet
        Click(sheet.PictureBox15)
        ' Adding with no name entered only asks for one.
        Assert.Equal({"Please enter a name for the new exercise."}, Messages(Sub() sheet.Button1.PerformClick()))
        sheet.Button6.PerformClick()
        ' Notes opened from the worksheet with no date chosen are refused with this message.
        Assert.Equal({"Sorry, notes can only be added to specific dates. Please go back and select a date or save a worksheet."}, Messages(Sub() formTracker.frmjournal_addnotes.Worsheetbtn.PerformClick()))

        Click(pick.PictureBox2)
        formTracker.frmwts.Button6.PerformClick()
        formTracker.frmwts.Button4.PerformClick()
        formTracker.frmwts.Button3.PerformClick()
        Dim edit As journal_edit_entries = formTracker.frmjournal_edit_entries
        Dim eraseEntry As journal_erase_exercise = formTracker.frmjournal_erase_exercise
        Dim eraseDate As journal_erase_entry = formTracker.frmjournal_erase_entry
        ' Each screen with no date chosen asks for one and does nothing else.
        Assert.Equal({"Please select the date that you wish to edit."}, Messages(Sub() edit.Button2.PerformClick()))
        Assert.Equal({"Please select the date that you wish to delete."}, Messages(Sub() eraseEntry.Button2.PerformClick()))
        Assert.Equal({"Please select the date that you wish to delete."}, Messages(Sub() eraseDate.Button2.PerformClick()))
        edit.cmbDate.SelectedIndex = 0
        eraseEntry.cmbDate.SelectedIndex = 0
        ' With a date but no exercise, edit and erase ask for the exercise instead.
        Assert.Equal({"Please select the exercise that you wish to edit."}, Messages(Sub() edit.Button2.PerformClick()))
        Assert.Equal({"Please select the exercise that you wish to delete."}, Messages(Sub() eraseEntry.Button2.PerformClick()))
        ' The row count must still equal what the single save left, so no refused action wrote or
        ' deleted a row.
        Assert.Equal(3, CInt(Scalar(Journal, "SELECT COUNT(*) AS n FROM workout_ppc")))
    End Sub

    <Fact>
    Public Sub Edit_Entry_shows_only_the_chosen_exercise_sets_on_later_pages()
        Dim pick As WeightJournalPick = WeightJournal()
        SaveToday(pick, {"Squats", "150", "8"})
        For n As Integer = 1 To 4
            ' Four Bench Press sets today, written directly, give that exercise more sets than
            ' Squats.
            Run(Journal, "INSERT INTO workout_ppc (user_name, date, exercise, set_number, weight, reps) VALUES (?, ?, ?, ?, ?, ?)", "xxx", Date.Today, "Bench Press", n, 100, 10)
        Next
        Click(pick.PictureBox2)
        formTracker.frmwts.Button6.PerformClick()
        Dim edit As journal_edit_entries = formTracker.frmjournal_edit_entries
        edit.cmbDate.SelectedIndex = 0
        Choose(edit.cmbExercise, "Bench Press")
        Messages(Sub() edit.Button2.PerformClick())
        Click(edit.PictureBox15)
        Choose(edit.cmbExercise, "Squats")
        ' Squats has one set, so once PictureBox13 is pressed and its prompt answered, the boxes
        ' must be empty rather than show a Bench Press set.
        Messages(Sub() edit.Button2.PerformClick())
        Messages(Sub() Click(edit.PictureBox13))
        Assert.Equal(",,", Texts(edit.TextBox1, edit.TextBox2, edit.TextBox3))
    End Sub

    <Fact>
    Public Sub Edit_worksheet_clear_key_empties_only_the_box_in_focus_after_moving_to_the_first_box()
        Click(WeightJournal().PictureBox2)
        formTracker.frmwts.Button6.PerformClick()
        Dim edit As journal_edit_entries = formTracker.frmjournal_edit_entries
        ' The edit boxes are brought to the front without choosing an entry, so only the clear key
        ' is exercised.
        edit.edit_panel2.BringToFront()
        For Each box As TextBox In {edit.TextBox1, edit.TextBox2, edit.TextBox3}
            box.Text = "4"
        Next
        edit.TextBox2.Focus()
        Click(edit.PictureBox12)
        edit.TextBox1.Focus()
        Click(edit.PictureBox12)
        ' Each clear emptied only the box in focus, TextBox2 and then TextBox1, leaving TextBox3
        ' as typed.
        Assert.Equal(",,4", Texts(edit.TextBox1, edit.TextBox2, edit.TextBox3))
    End Sub
End Class
