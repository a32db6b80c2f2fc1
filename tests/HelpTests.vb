''' <summary>
''' Job 15: the help pages, About Free Trial Version and the Disclaimer.
''' </summary>
Public Class HelpTests
    <Fact>
    Public Sub Each_Help_menu_item_and_Disclaimer_opens_its_page()
        Forget()
        Dim home As WorkoutWizard = Start()
        ' Each screen is read through a function, called only after the click, because the click
        ' is what fills the field that it reads.
        Dim pages As New Dictionary(Of MenuItem, Func(Of Form)) From {
            {home.MenuItem9, Function() frmhelp_navigation}, {home.MenuItem10, Function() frm_help_saving_weight_workouts},
            {home.MenuItem11, Function() frm_help_writing_to_journal}, {home.MenuItem12, Function() frmhelp_adding_exercises},
            {home.MenuItem13, Function() frmhelp_viewingworkouts}, {home.MenuItem14, Function() frm_help_editing_entries},
            {home.MenuItem15, Function() frm_help_troubleshooting}, {home.MenuItem17, Function() frmhelp_aboutpts},
            {home.MenuItem16, Function() frm_help_aboutpww}, {home.MenuItem18, Function() frmhelp_free_trial},
            {home.MenuItem4, Function() frmDisclaimer}}
        ' The Help menu must hold ten items; an item added without an entry in this map makes the
        ' count differ.
        Assert.Equal(10, home.MenuItem3.MenuItems.Count)
        For Each page As KeyValuePair(Of MenuItem, Func(Of Form)) In pages
            page.Key.PerformClick()
            Dim opened As Form = page.Value.Invoke()
            Assert.True(opened IsNot Nothing AndAlso opened.Visible, page.Key.Text)
            opened.Close()
        Next
        home.Close()
    End Sub

    <Fact>
    Public Sub Question_mark_on_the_GVT_and_Supersets_chest_pages_opens_their_help()
        Forget()
        Dim home As WorkoutWizard = Start()
        home.MenuItem5.PerformClick()
        frmmusclegain.Button1.PerformClick()
        ' Choosing German Volume Training in the routine list is what opens that routine's page;
        ' the Supersets page below is opened the same way from the GVT page's own list.
        frmthreeday_musclegain.cmbRoutines.SelectedItem = "German Volume Training"
        frmGermanVolumeTraining.Button44.PerformClick()
        frmgmv_chest_exercises.Button2.PerformClick()
        Assert.True(frmhelp_gmv.Visible)

        frmGermanVolumeTraining.cmbRoutines.SelectedItem = "Supersets"
        frmSupersets.Button44.PerformClick()
        frmsupersets_chest_exercises.Button2.PerformClick()
        Assert.True(frmhelp_supersets.Visible)

        CloseAll()
    End Sub
End Class
