''' <summary>
''' Checks that a first launch, with the databases deleted, creates all three files seeded with 19
''' cardio and 82 weight exercises, and that a later launch keeps a row added between them, giving
''' 83.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub First_launch_makes_the_three_databases_and_a_later_launch_keeps_them()
        FreshStart().Close()
        For Each name As String In {"pww_dbase.sdf", "pww_cardio_dbase.sdf", "pww_weight_ex_dbase.sdf"}
            Assert.True(IO.File.Exists(Docs & name), name)
        Next
        Assert.Equal(19, CInt(Scalar("pww_cardio_dbase.sdf", "SELECT COUNT(*) AS n FROM cardioex_ppc")))
        Assert.Equal(82, CInt(Scalar("pww_weight_ex_dbase.sdf", "SELECT COUNT(*) AS n FROM weightex_ppc")))

        Scalar("pww_weight_ex_dbase.sdf", "INSERT INTO weightex_ppc (exercise) VALUES ('Kept')")
        Start().Close()
        Assert.Equal(83, CInt(Scalar("pww_weight_ex_dbase.sdf", "SELECT COUNT(*) AS n FROM weightex_ppc")))
    End Sub
End Class
