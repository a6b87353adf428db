Module TestHelpers
    ' Runs act, and hands each modal dialog that opens meanwhile to answer once.
    Sub AnswerDialogs(act As Action, answer As Action(Of Form))
        Dim answered As New List(Of Form)
        Using t As New Timer() With {.Interval = 200}
            AddHandler t.Tick, Sub()
                                   For Each dialog As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       If dialog.Modal And Not answered.Contains(dialog) Then
                                           answered.Add(dialog)
                                           answer(dialog)
                                       End If
                                   Next
                               End Sub
            t.Start()
            act()
        End Using
    End Sub

    ' Starts the built program as a user does, from strFolder, keeping its settings under strData.
    Function StartApp(strFolder As String, strData As String) As Process
        Dim info As New ProcessStartInfo("mono", Chr(34) & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "VideoDuplicator.exe") & Chr(34))
        info.UseShellExecute = False
        info.WorkingDirectory = strFolder
        info.EnvironmentVariables("XDG_DATA_HOME") = strData
        Return Process.Start(info)
    End Function

    Function Xdotool(strArguments As String) As String
        Using p As Process = Process.Start(New ProcessStartInfo("timeout", "60 xdotool " & strArguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim strOutput As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return strOutput.Trim()
        End Using
    End Function

    Function WaitForWindow(strTitle As String) As String
        Dim strWindow As String = Xdotool("search --sync --name ""^" & strTitle & "$""").Split(ControlChars.Lf).First()
        Threading.Thread.Sleep(1000)
        Return strWindow
    End Function
End Module
