''' <summary>
''' Jobs 2 to 7: the pages reached from the start screen, each tapped as the user would tap it. A
''' button that the trial version disables gets its Click raised all the same (the trial limit stays).
''' </summary>
Public Class NavigationTests
    ' Muscle button texts as the form names spell them.
    Private Shared ReadOnly Stems As New Dictionary(Of String, String) From {
        {"Chest", "chest"}, {"Shoulders", "shoulder"}, {"Calves", "calf"}, {"Quads", "quad"}, {"Quadriceps", "quad"},
        {"Hamstrings", "hamstring"}, {"Abs", "ab"}, {"Back", "back"}, {"Biceps", "bicep"}, {"Triceps", "tricep"},
        {"Forearms", "forearm"}, {"Thighs", "thigh"}, {"Inner Thighs", "innerthigh"}, {"Outer Thighs", "outerthigh"},
        {"Traps", "traps"}, {"Lats", "lat"}, {"Midback", "midback"}, {"Lower Back", "lowerback"}, {"Glutes", "glute"}}
    ' The muscle gain routine pages: a row for 3, 4 and 5 days, a column for each entry of the routine lists.
    Private Shared ReadOnly Routines As String() = {"Basic Routine", "German Volume Training", "Supersets"}
    Private Shared ReadOnly Splits As String(,) = {{"threedaymusclegain", "germanvolumetraining", "supersets"},
        {"fourdaymusclegain", "fourdaygmv", "fourdaysupersets"}, {"fivedaymusclegain", "fivedaygmv", "fivedaysupersets"}}
    Private ReadOnly checkedPages As New HashSet(Of Type)

    ''' <summary>Each test begins with every formTracker field empty, so that its pages are made afresh.</summary>
    Public Sub New()
        Forget()
    End Sub

    <Fact>
    Public Sub Home_from_a_routine_page_a_muscle_page_an_exercise_list_or_a_help_page_brings_back_the_start_screen()
        ' (A demonstration has no Home: its menu is PLAY, CONTROLS and ABOUT EXERCISE.)
        For Each walk In {"Muscle Gain|3 Days", "Muscle Gain|3 Days|Chest", "Muscle Gain|3 Days|Chest|Show All Chest Exercises",
                          "Muscle Gain|3 Days|German Volume Training|Chest|?", "Anatomy Chart|Back View"}
            Dim page As Form = Start()
            For Each [step] In walk.Split("|"c)
                page = Go(page, [step])
            Next
            Dim home = Go(page, "Home")
            Assert.Same(frmWorkoutWizard, home)
            Assert.False(page.Visible, walk)
        Next
    End Sub

    <Fact>
    Public Sub Muscle_Gain_3_4_5_days_open_each_muscle_page_its_exercises_the_other_routines_and_the_overview()
        For Each page In MuscleGain(0)
            CheckRoutinePage(page, "", Nothing)
        Next
    End Sub

    <Fact>
    Public Sub German_Volume_Training_3_4_5_days_open_their_muscle_pages_Show_All_lists_and_help_page()
        For Each page In MuscleGain(1)
            CheckRoutinePage(page, "gmv", "helpgmv")
        Next
    End Sub

    <Fact>
    Public Sub Supersets_3_4_5_days_open_their_muscle_pages_and_help_page()
        For Each page In MuscleGain(2)
            CheckRoutinePage(page, "supersets", "helpsupersets")
        Next
    End Sub

    <Fact>
    Public Sub Shaping_and_Toning_Full_Body_3_4_5_days_Lower_Body_and_Lower_Body_and_Abs_open_their_pages()
        Dim shaping = Go(Start(), "Shaping and Toning")
        Assert.Same(frmshaping, shaping)
        Dim full = Go(shaping, "Full Body")
        Assert.Same(frmshaping_fullbody, full)
        Dim pages = {Go(full, "3 Days"), Go(full, "4 Days"), Go(full, "5 Days"), Go(shaping, "Lower Body"), Go(shaping, "Lower Body and Abs")}
        Assert.Equal({"sthreeday", "sfourday", "sfiveday", "lowerbody", "lowerabs"}, pages.Select(AddressOf Norm))
        For Each page In pages
            CheckRoutinePage(page, "shaping", Nothing)
        Next
    End Sub

    <Fact>
    Public Sub Anatomy_Chart_front_and_back_open_each_muscle_exercise_list()
        Dim openLists = Sub(view As Form)
                            For Each b In All(view).OfType(Of Button)().Where(Function(x) Not x.Text.EndsWith("View")).ToList()
                                Dim list = Tap(b)
                                Assert.True(list IsNot Nothing, b.Text & " opens nothing")
                                Assert.Equal(Stems(b.Text) & "exercisesall", Norm(list))
                                list.Hide()
                            Next
                        End Sub
        Dim front = Go(Start(), "Anatomy Chart")
        Assert.Same(frmanatomy, front)
        openLists(front)
        Dim back = Go(front, "Back View")
        Assert.Same(frmanatomyB, back)
        Assert.False(front.Visible)
        openLists(back)
        Assert.Same(front, Go(back, "Front View"))
        Assert.False(back.Visible)
        Assert.Same(back, Go(front, "Back View"))
        Assert.False(front.Visible)
    End Sub

    ''' <summary>Options &gt; Muscle Gain, 3, 4 and 5 Days, then the routine (a column of Splits) chosen in each list.</summary>
    Private Function MuscleGain(ByVal routine As Integer) As List(Of Form)
        Dim gain = Go(Start(), "Muscle Gain")
        Assert.Same(frmmusclegain, gain)
        Dim pages As New List(Of Form)
        For Each days In {"3 Days", "4 Days", "5 Days"}
            Dim page = Go(gain, days)
            If routine > 0 Then page = Go(page, Routines(routine))
            Assert.Equal(Splits(pages.Count, routine), Norm(page))
            pages.Add(page)
        Next
        Return pages
    End Function

    ''' <summary>
    ''' Every muscle button of a routine page opens that muscle's page of the routine, Routine Overview
    ''' the overview, and every entry of its routine list the same days' page of that routine.
    ''' </summary>
    Private Sub CheckRoutinePage(ByVal page As Form, ByVal prefix As String, ByVal help As String)
        For Each b In All(page).OfType(Of Button)().Where(Function(x) x.Text <> "REST").ToList()
            Dim f = Tap(b)
            Assert.True(f IsNot Nothing, b.Text & " on " & page.Name & " opens nothing")
            Dim overview = b.Text.Trim() = "Routine Overview"
            Assert.Equal(If(overview, "routineoverview", prefix & Stems(b.Text.Trim()) & "exercises"), Norm(f))
            If Not overview AndAlso checkedPages.Add(f.GetType()) Then CheckMusclePage(f, help)
            f.Hide()
        Next
        For Each list In All(page).OfType(Of ComboBox)()
            Dim days = Enumerable.Range(0, 3).Single(Function(d) Enumerable.Range(0, 3).Any(Function(r) Splits(d, r) = Norm(page)))
            For i = 1 To list.Items.Count - 1
                Dim f = Opened(Sub() list.SelectedIndex = i)
                Assert.Equal(Splits(days, Array.IndexOf(Routines, list.Items(i))), Norm(f))
                f.Hide()
            Next
        Next
    End Sub

    ''' <summary>
    ''' Every exercise of a muscle page opens a demonstration and every worksheet picture a worksheet,
    ''' one for each exercise; Show All opens an exercise list and "?" the routine's help page.
    ''' </summary>
    Private Sub CheckMusclePage(ByVal page As Form, ByVal help As String)
        Dim demos = 0, sheets = 0, helped = False
        For Each c In All(page).Where(Function(x) TypeOf x Is Button OrElse TypeOf x Is PictureBox).ToList()
            Dim f = Tap(c)
            If f Is Nothing Then
                Assert.False(TypeOf c Is Button, c.Text & " on " & page.Name & " opens nothing")
            ElseIf c.Text = "?" Then
                Assert.Equal(help, Norm(f))
                helped = True
            ElseIf c.Text.StartsWith("Show All") Then
                Assert.EndsWith("exercisesall", Norm(f))
            ElseIf TypeOf c Is PictureBox Then
                Assert.Contains("sheet", Norm(f))
                sheets += 1
            Else
                Assert.True(f.Controls.OfType(Of AnimateCtl)().Any(), c.Text & " on " & page.Name & " opens " & Norm(f))
                demos += 1
            End If
            If f IsNot Nothing Then f.Hide()
        Next
        Assert.True(demos > 0 AndAlso demos = sheets, page.Name & ": " & demos & " demonstrations, " & sheets & " worksheets")
        Assert.Equal(help IsNot Nothing, helped)
    End Sub

    ''' <summary>Taps the menu item, routine list entry or button of a page that bears the text.</summary>
    Private Function Go(ByVal page As Form, ByVal text As String) As Form
        Dim items = page.Menu.MenuItems.Cast(Of MenuItem)()
        Dim item = items.Concat(items.SelectMany(Function(m) m.MenuItems.Cast(Of MenuItem)())).FirstOrDefault(Function(m) m.Text = text)
        If item IsNot Nothing Then Return Tap(item)
        Dim list = All(page).OfType(Of ComboBox)().FirstOrDefault(Function(c) c.Items.Contains(text))
        If list IsNot Nothing Then Return Opened(Sub() list.SelectedItem = text)
        Return Tap(All(page).OfType(Of Button)().Single(Function(b) b.Text.Trim() = text))
    End Function

    ''' <summary>Taps a menu item, button or picture and gives back the form that it brought into view.</summary>
    Private Function Tap(ByVal target As Object) As Form
        Return Opened(Sub()
                          If TypeOf target Is MenuItem Then
                              DirectCast(target, MenuItem).PerformClick()
                          ElseIf TypeOf target Is Button AndAlso DirectCast(target, Button).Enabled Then
                              DirectCast(target, Button).PerformClick()
                          Else
                              Click(target) ' a picture, or a button that the trial version disables
                          End If
                      End Sub)
    End Function

    ''' <summary>
    ''' Runs the action; gives back the one form that it made visible, or Nothing. The window events
    ''' are then handled, as the program's message loop handles them between two taps.
    ''' </summary>
    Private Function Opened(ByVal action As Action) As Form
        Dim before = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible).ToList()
        action()
        Application.DoEvents()
        Dim shown = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible AndAlso Not before.Contains(f)).ToList()
        Assert.True(shown.Count <= 1, String.Join(", ", shown.Select(AddressOf Norm)))
        Return shown.FirstOrDefault()
    End Function

    Private Shared Function All(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) All(c).Prepend(c))
    End Function

    Private Shared Function Norm(ByVal f As Form) As String
        Return If(f Is Nothing, "(nothing)", f.GetType().Name.Replace("_", "").ToLower())
    End Function
End Class
