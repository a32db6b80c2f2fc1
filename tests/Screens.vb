''' <summary>
''' What the tests share: the device folder, the program's own start, and an answer to each
''' message box a screen shows (its text is kept, its Yes or OK button pressed).
''' </summary>
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Screens
    Public Const Docs As String = "/My Documents/"

    ''' <summary>Removes the three databases, then starts the program as its Main does.</summary>
    Public Function FreshStart() As WorkoutWizard
        For Each name As String In {"pww_dbase.sdf", "pww_cardio_dbase.sdf", "pww_weight_ex_dbase.sdf"}
            IO.File.Delete(Docs & name)
        Next
        Return Start()
    End Function

    Public Function Start() As WorkoutWizard
        Dim home As New WorkoutWizard
        home.Show()
        Return home
    End Function

    ''' <summary>Runs the action; each message box it shows is read and answered Yes or OK.</summary>
    Public Function Messages(ByVal action As Action) As List(Of String)
        Dim seen As New List(Of String)
        Dim tm As New Timer With {.Interval = 30}
        AddHandler tm.Tick, Sub()
                                For Each f As Form In Application.OpenForms
                                    If f.GetType().Name = "MessageBoxForm" Then
                                        seen.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                                        Dim answer As Button = Nothing
                                        For Each c As Control In f.Controls
                                            If TypeOf c Is Button AndAlso (c.Text.Replace("&", "") = "Yes" OrElse (answer Is Nothing AndAlso c.Text.Replace("&", "") = "OK")) Then answer = c
                                        Next
                                        answer.PerformClick()
                                        Exit For
                                    End If
                                Next
                            End Sub
        tm.Start()
        Try
            action()
        Finally
            tm.Stop()
        End Try
        Return seen
    End Function

    ''' <summary>Runs one statement through the stand-in, as the screens do, its values as ? parameters.</summary>
    Public Function Run(ByVal file As String, ByVal query As String, ByVal ParamArray values() As Object) As SqlCeDataReader
        Dim conn As New SqlCeConnection("Data Source=\My Documents\" & file)
        Dim cmd As New SqlCeCommand(query, conn)
        For i As Integer = 0 To values.Length - 1
            cmd.Parameters.Add(New SqlCeParameter("p" & i, values(i)))
        Next
        conn.Open()
        Try
            Return cmd.ExecuteReader()
        Finally
            conn.Close()
        End Try
    End Function

    ''' <summary>Gives the value named n that the statement reads.</summary>
    Public Function Scalar(ByVal file As String, ByVal query As String) As Object
        Dim reader As SqlCeDataReader = Run(file, query)
        Return If(reader.Read(), reader("n"), Nothing)
    End Function

    Public ReadOnly TrackerFields As Reflection.FieldInfo() = GetType(formTracker).GetFields(Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic)

    ''' <summary>Empties every formTracker field, so the next click creates its screen afresh.</summary>
    Public Sub Forget()
        For Each f As Reflection.FieldInfo In TrackerFields
            f.SetValue(Nothing, Nothing)
        Next
    End Sub

    Public Sub CloseAll()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Close()
        Next
        Forget()
    End Sub

    ''' <summary>A worksheet's keypad key: PictureBox1 to 9, 10 for 0, and the sheet's other keys.</summary>
    Public Function Key(ByVal sheet As Form, ByVal n As Integer) As Object
        Return sheet.GetType().GetProperty("PictureBox" & n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(sheet)
    End Function

    Public Sub Click(ByVal target As Object)
        target.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, {EventArgs.Empty})
    End Sub
End Module
