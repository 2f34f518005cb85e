<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: a folder and settings file of their own, the window shown as the program
''' shows it, and answers to the message boxes it brings up.
''' </summary>
Module Helpers

    Friend ReadOnly Temp_Dir As String = Path.Combine(Path.GetTempPath(), "offtimer-tests-" & Process.GetCurrentProcess().Id)

    ''' <summary>
    ''' A new folder for this test, holding the settings file with these lines and the script
    ''' record.sh; POWER_SUPPLY_DIR names its folder battery, absent until Set_Battery makes it.
    ''' Returns the folder.
    ''' </summary>
    Friend Function New_Settings(ByVal test_name As String, ParamArray lines() As String) As String
        Dim dir As String = Path.Combine(Temp_Dir, test_name)
        Directory.CreateDirectory(dir)
        ini_FileName2 = Path.Combine(dir, "settings.ini")
        File.WriteAllLines(ini_FileName2, {"[Data]"}.Concat(lines))
        Moved_Log = {"", "", "", "", ""}
        Environment.SetEnvironmentVariable("POWER_SUPPLY_DIR", Path.Combine(dir, "battery"))
        Dim script As String = Path.Combine(dir, "record.sh")
        File.WriteAllText(script, "#!/bin/sh" & vbLf & "echo ""$@"" > """ & Path.Combine(dir, "out") & """" & vbLf)
        Process.Start("chmod", "+x """ & script & """").WaitForExit()
        Return dir
    End Function

    ''' <summary>
    ''' New_Settings, then shows the default instance of Form1, the one the program and modMain use.
    ''' </summary>
    Friend Function Start_Form(ByVal test_name As String, ParamArray lines() As String) As String
        Dim dir As String = New_Settings(test_name, lines)
        Form1.Show()
        Application.DoEvents()
        Return dir
    End Function

    ''' <summary>
    ''' Stops the answers a test left over and closes the window it left open.
    ''' </summary>
    Friend Sub Clean_Up()
        For Each t In Answer_Timers
            t.Stop()
        Next
        Answer_Timers.Clear()
        For Each f As Form1 In Application.OpenForms.OfType(Of Form1).ToList()
            f.Close()
        Next
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' A battery folder as Linux shows one.
    ''' </summary>
    Friend Sub Set_Battery(ByVal dir As String, ByVal capacity As Integer, ByVal status As String)
        Directory.CreateDirectory(Path.Combine(dir, "battery"))
        File.WriteAllText(Path.Combine(dir, "battery", "capacity"), capacity & vbLf)
        File.WriteAllText(Path.Combine(dir, "battery", "status"), status & vbLf)
    End Sub

    Private ReadOnly Answer_Timers As New List(Of Timer)

    ''' <summary>
    ''' Answers the message boxes that come up from now on, in order, and lists their captions.
    ''' </summary>
    Friend Function Answer(ParamArray results() As DialogResult) As List(Of String)
        Dim captions As New List(Of String)
        Dim q As New Queue(Of DialogResult)(results)
        Dim t As New Timer With {.Interval = 100}
        Answer_Timers.Add(t)
        AddHandler t.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If q.Count > 0 AndAlso Not TypeOf f Is Form1 AndAlso f.DialogResult = DialogResult.None Then
                        captions.Add(f.Text) : f.DialogResult = q.Dequeue()
                    End If
                Next
                If q.Count = 0 Then t.Stop()
            End Sub
        t.Start()
        Return captions
    End Function

    ''' <summary>
    ''' Runs action on the window's thread after ms milliseconds, while a wait goes on.
    ''' </summary>
    Friend Sub Later(ByVal ms As Integer, ByVal action As Action)
        Dim t As New Timer With {.Interval = ms}
        AddHandler t.Tick,
            Sub()
                t.Stop() : action()
            End Sub
        t.Start()
    End Sub

    ''' <summary>
    ''' Waits up to the given seconds for the file in dir that record.sh writes (or for the one
    ''' named); returns what it recorded, or Nothing.
    ''' </summary>
    Friend Function Script_Output(ByVal dir As String, Optional ByVal seconds As Integer = 10, Optional ByVal name As String = "out") As String
        Dim out As String = Path.Combine(dir, name)
        For i = 1 To seconds * 10
            If File.Exists(out) AndAlso File.ReadAllText(out) <> "" Then Return File.ReadAllText(out).Trim
            Threading.Thread.Sleep(100)
        Next
        Return Nothing
    End Function

End Module
