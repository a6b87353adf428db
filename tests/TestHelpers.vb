''' <summary>
''' Helps tests answer the form's modal dialogs and drive the built program from outside.
''' AnswerDialogs polls the open forms on a timer while the action sits in a modal loop. StartApp
''' launches the program under mono, optionally as another user. Xdotool and WaitForWindow then find
''' and click its windows. MediaHelpers makes clips with ffmpeg, reads them back with ffprobe and
''' gives each test a fresh temp folder.
''' </summary>
Module TestHelpers
    ' Runs act, and hands each modal dialog that opens meanwhile to answer once.
    Sub AnswerDialogs(act As Action, answer As Action(Of Form))
        Dim answered As New List(Of Form)
        ' A Windows Forms timer ticks on the UI thread, even while a ShowDialog inside act pumps
        ' messages, so answer runs before act returns.
        Using t As New Timer() With {.Interval = 200}
            AddHandler t.Tick, Sub()
                                   For Each dialog As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       ' A dialog can stay open across ticks while it closes, so
                                       ' the answered list keeps it from being answered twice.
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
    ' Another user (strUser, an id) starts a copy in strData, with a copy of the display's key.
    Function StartApp(strFolder As String, strData As String, Optional strUser As String = Nothing) As Process
        Dim info As New ProcessStartInfo("mono", Chr(34) & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "VideoDuplicator.exe") & Chr(34))
        If strUser IsNot Nothing Then
            ' The other user gets a copy of every built file plus the display's key, then owns
            ' them through chown, so they can run the program and reach the display.
            For Each strFile As String In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory).Append(Environment.GetEnvironmentVariable("XAUTHORITY"))
                File.Copy(strFile, Path.Combine(strData, Path.GetFileName(strFile)))
            Next
            RunTool("chown", "-R " & strUser & " " & strData)
            ' setpriv runs mono under the given id as both user and group, with no extra groups.
            info = New ProcessStartInfo("setpriv", "--reuid=" & strUser & " --regid=" & strUser & " --clear-groups mono " & Chr(34) & Path.Combine(strData, "VideoDuplicator.exe") & Chr(34))
            info.EnvironmentVariables("XAUTHORITY") = Path.Combine(strData, "Xauthority")
            strFolder = strData
        End If
        info.UseShellExecute = False
        info.WorkingDirectory = strFolder
        ' Both kinds of start keep their settings under strData.
        info.EnvironmentVariables("XDG_DATA_HOME") = strData
        Return Process.Start(info)
    End Function

    Function Xdotool(strArguments As String) As String
        ' The 60-second timeout keeps a missing window from hanging a test.
        Return RunTool("timeout", "60 xdotool " & strArguments)
    End Function

    Function WaitForWindow(strTitle As String) As String
        ' --sync waits until a window whose whole title matches exists; the first id found is
        ' used, and the pause lets the window finish drawing.
        Dim strWindow As String = Xdotool("search --sync --name ""^" & strTitle & "$""").Split(ControlChars.Lf).First()
        Threading.Thread.Sleep(1000)
        Return strWindow
    End Function
End Module

Module MediaHelpers
    ' A small H.264/AAC mp4 made with Debian's ffmpeg.
    Function MakeClip(strFile As String, iSeconds As Integer) As String
        ' The clip is 160x120 at 25 fps with a 44100 Hz stereo AAC tone, giving CreateBlankVideo a
        ' size, rate and sample rate to match.
        RunTool("ffmpeg", "-v error -y -f lavfi -i testsrc=size=160x120:rate=25 -f lavfi -i sine=sample_rate=44100 -t " & iSeconds & " -c:v libx264 -pix_fmt yuv420p -c:a aac -ac 2 """ & strFile & """")
        Return strFile
    End Function

    ' The file's length in seconds and its stream types, e.g. "video,audio".
    Function Probe(strFile As String) As Tuple(Of Double, String)
        Dim strDuration As String = RunTool("ffprobe", "-v error -show_entries format=duration -of csv=p=0 """ & strFile & """")
        Dim strStreams As String = RunTool("ffprobe", "-v error -show_entries stream=codec_type -of csv=p=0 """ & strFile & """")
        ' The invariant culture parses the duration's decimal point; ffprobe prints one stream
        ' type per line, and those lines are joined with commas.
        Return Tuple.Create(Double.Parse(strDuration, Globalization.CultureInfo.InvariantCulture), String.Join(",", strStreams.Split({ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)))
    End Function

    Function RunTool(strTool As String, strArguments As String) As String
        ' Only standard output is captured and trimmed; standard error is not redirected.
        Using p As Process = Process.Start(New ProcessStartInfo(strTool, strArguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim strOutput As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return strOutput.Trim()
        End Using
    End Function

    Function NewFolder(strName As String) As String
        ' The GUID suffix gives each call a distinct folder under the temp path.
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), strName & "-" & Guid.NewGuid().ToString())).FullName
    End Function
End Module
