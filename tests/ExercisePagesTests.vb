Imports System.Reflection

''' <summary>
''' Jobs 8 and 9: the exercise list pages, and the exercise demonstrations they open.
''' </summary>
Public Class ExercisePagesTests
    ''' <summary>
    ''' Clicks a button or picture (a button disabled by the trial through its handler) and gives the
    ''' one screen that the click stored in formTracker, after checking that it is shown.
    ''' </summary>
    Private Shared Function Opens(ByVal target As Control) As Form
        ' Forget empties every formTracker field first, so afterwards the only filled field is the
        ' screen this click stored; a screen kept from an earlier click would otherwise be counted
        ' as opened too.
        Forget()
        ' A disabled button ignores PerformClick, so its OnClick is raised through Click instead;
        ' a picture always goes that way.
        If TypeOf target Is Button AndAlso target.Enabled Then DirectCast(target, Button).PerformClick() Else Click(target)
        Dim opened As List(Of Object) = TrackerFields.Select(Function(f) f.GetValue(Nothing)).Where(Function(v) v IsNot Nothing).ToList()
        ' Fails unless exactly one field was filled and that screen is visible; the message names
        ' the page, the control and how many screens were stored.
        Assert.True(opened.Count = 1 AndAlso opened(0).Visible, target.FindForm().Name & "." & target.Name & " opened " & opened.Count)
        Return opened(0)
    End Function

    ''' <summary>
    ''' Depth-first walk in Controls order that collects every Button and PictureBox at any depth; a
    ''' matching control's own children are searched as well.
    ''' </summary>
    Private Shared Function Targets(ByVal parent As Control) As List(Of Control)
        Dim found As New List(Of Control)
        For Each c As Control In parent.Controls
            If TypeOf c Is Button OrElse TypeOf c Is PictureBox Then found.Add(c)
            found.AddRange(Targets(c))
        Next
        Return found
    End Function

    Private Shared Function IsListPage(ByVal t As Type) As Boolean
        ' Case-insensitive, so chest_exercises_all and chest_exercises_all_p2 both count as list
        ' pages.
        Return t.Name.ToLower().Contains("exercises_all")
    End Function

    Private Shared Function IsDemonstration(ByVal t As Type) As Boolean
        ' A type counts as a demonstration when any instance field, public or not, is declared
        ' exactly as AnimateCtl; Is compares the field types themselves, so a field of a derived
        ' type would not match.
        Return t.GetFields(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Any(Function(f) f.FieldType Is GetType(AnimateCtl))
    End Function

    ''' <summary>
    ''' Polls until the frame differs from the one seen at the start and returns the elapsed
    ''' milliseconds, or -1 if it is unchanged after limit ms; a stopped animation with limit 800
    ''' gives -1.
    ''' </summary>
    Private Shared Function FrameChangeAfter(ByVal anim As AnimateCtl, ByVal limit As Integer) As Long
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Dim first As Integer = anim.CurrentFrame
        While anim.CurrentFrame = first AndAlso watch.ElapsedMilliseconds < limit
            ' Pending window messages are handled on this thread, so an animation driven from the
            ' message loop can advance while the test waits.
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        End While
        ' The frame is checked again rather than the clock, so a change caught on the last poll
        ' still counts.
        Return If(anim.CurrentFrame = first, -1, watch.ElapsedMilliseconds)
    End Function

    <Fact>
    Public Sub Muscle_Gain_Chest_Show_All_opens_each_demonstration_and_worksheet()
        Forget()
        ' Each click makes the screen that the next line clicks on, so these steps must run in
        ' this order to reach the chest muscle page.
        Start().MenuItem5.PerformClick()
        frmmusclegain.Button1.PerformClick()
        frmthreeday_musclegain.Button44.PerformClick()
        Dim page As chest_exercises_all = Opens(frmchest_exercises.Button1)
        ' Every button and picture on the list page, mapped to the screen type it must open;
        ' PictureBox2 leads to the second page of the list.
        Dim expected As New Dictionary(Of Control, Type) From {
            {page.Button138, GetType(benchPress)}, {page.Button140, GetType(InclineBenchPress)},
            {page.Button142, GetType(flyes)}, {page.Button143, GetType(declineBenchPress)},
            {page.Button1, GetType(Cable_Crossovers)}, {page.PictureBox1, GetType(Bench_Press_Sheet)},
            {page.PictureBox3, GetType(Incline_Bench_Press_Sheet)}, {page.PictureBox4, GetType(Dumbbell_Flyes_Sheet)},
            {page.PictureBox5, GetType(Decline_Bench_Press_Sheet)}, {page.PictureBox6, GetType(Cable_Crossovers_Sheet)},
            {page.PictureBox2, GetType(chest_exercises_all_p2)}}
        ' Matching the count of Targets proves the map leaves no button or picture of the page
        ' untested.
        Assert.Equal(expected.Count, Targets(page).Count)
        For Each pair As KeyValuePair(Of Control, Type) In expected
            Dim opened As Form = Opens(pair.Key)
            Assert.IsType(pair.Value, opened)
            opened.Close()
        Next
        ' CloseAll closes every open form and empties formTracker, so the next test finds no
        ' screens left over.
        CloseAll()
    End Sub

    <Fact>
    Public Sub Anatomy_Chart_reaches_every_list_page_and_each_button_and_picture_opens_a_form()
        Forget()
        Start().MenuItem7.PerformClick()
        Dim pages As New Queue(Of Form)({frmanatomy})
        ' The front view is marked seen from the start, so reaching it again from a page never
        ' queues it a second time.
        Dim seen As New HashSet(Of Type)({GetType(anatomy)})
        While pages.Count > 0
            Dim page As Form = pages.Dequeue()
            ' On a list page every button and picture is tapped; on the anatomy views only buttons
            ' are.
            For Each target As Control In Targets(page).Where(Function(c) IsListPage(page.GetType()) OrElse TypeOf c Is Button)
                Dim opened As Form = Opens(target)
                Dim t As Type = opened.GetType()
                If Not IsListPage(page.GetType()) Then
                    Assert.True(IsListPage(t) OrElse TypeOf opened Is anatomy OrElse TypeOf opened Is anatomyB, t.Name)
                ElseIf TypeOf target Is Button Then
                    Assert.True(IsDemonstration(t), page.Name & "." & target.Name & " opened " & t.Name)
                Else
                    Assert.True(IsListPage(t) OrElse t.Name.Contains("_Sheet"), page.Name & "." & target.Name & " opened " & t.Name)
                End If
                ' seen.Add runs first, so every type is recorded even when it is not queued; only
                ' a list page or the back view met for the first time is walked later, and every
                ' other screen is closed at once.
                If seen.Add(t) AndAlso (IsListPage(t) OrElse TypeOf opened Is anatomyB) Then pages.Enqueue(opened) Else opened.Close()
            Next
            page.Close()
        End While
        ' All list-page types in the program's assembly, sorted by name; comparing with the sorted
        ' seen list fails on a page never reached.
        Dim lists = GetType(WorkoutWizard).Assembly.GetTypes().Where(AddressOf IsListPage).Select(Function(t) t.Name).OrderBy(Function(n) n)
        Assert.Equal(lists, seen.Where(AddressOf IsListPage).Select(Function(t) t.Name).OrderBy(Function(n) n))
        CloseAll()
    End Sub

    <Fact>
    Public Sub Bench_Press_demonstration_plays_stops_slows_changes_view_and_shows_its_text_pages()
        Forget()
        Start().MenuItem7.PerformClick()
        frmanatomy.Button1.PerformClick()
        frmchest_exercises_all.Button138.PerformClick()
        Dim demo As benchPress = frmbenchPress
        Dim anim As AnimateCtl = demo.Controls.OfType(Of AnimateCtl)().Single()

        demo.menuItem1a.PerformClick()
        Assert.Equal(0, anim.CurrentFrame)
        Assert.InRange(FrameChangeAfter(anim, 2000), 0, 2000)
        demo.menuItem3a.PerformClick()
        Assert.Equal(-1, FrameChangeAfter(anim, 800))
        ' The first wait only lines up on a frame change, so the second measures one whole frame
        ' interval, which must be at least 550 ms after the slow-down item.
        demo.menuItem4a.PerformClick()
        FrameChangeAfter(anim, 3000)
        Assert.InRange(FrameChangeAfter(anim, 3000), 550, 3000)

        Dim firstView As Object = anim.Bitmap
        demo.menuItem5a.PerformClick()
        ' The view item must swap in another Bitmap object and restart the animation at frame 0,
        ' still playing.
        Assert.NotSame(firstView, anim.Bitmap)
        Assert.Equal(0, anim.CurrentFrame)
        Assert.InRange(FrameChangeAfter(anim, 2000), 0, 2000)

        For Each pair In {Tuple.Create(demo.menuItem10a, demo.Panel_purpose_p1), Tuple.Create(demo.menuItem7a, demo.equipmnent_variations),
                          Tuple.Create(demo.menuItem8a, demo.start_position_p1), Tuple.Create(demo.menuItem9a, demo.performance_p1)}
            pair.Item1.PerformClick()
            ' Child index 0 is the top of the z-order, so each text item must bring its panel to
            ' the front.
            Assert.Equal(0, pair.Item2.Parent.Controls.GetChildIndex(pair.Item2))
        Next
        CloseAll()
    End Sub

    <Fact>
    Public Sub Every_demonstration_opens_with_its_animation_and_its_second_view()
        Dim demos = GetType(WorkoutWizard).Assembly.GetTypes().Where(Function(t) GetType(Form).IsAssignableFrom(t) AndAlso IsDemonstration(t)).ToList()
        Assert.NotEmpty(demos)
        For Each t As Type In demos
            Dim demo As Form = CType(Activator.CreateInstance(t), Form)
            demo.Show()
            Dim anim As AnimateCtl = demo.Controls.OfType(Of AnimateCtl)().Single()
            Assert.True(anim.Bitmap IsNot Nothing, t.Name)
            ' CHANGE VIEW is looked for among the second-level menu items; Single fails when no
            ' item or more than one bears that text.
            Dim changeView As MenuItem = demo.Menu.MenuItems.Cast(Of MenuItem)().SelectMany(Function(m) m.MenuItems.Cast(Of MenuItem)()).Single(Function(m) m.Text = "CHANGE VIEW")
            changeView.PerformClick()
            demo.Close()
        Next
    End Sub
End Class
