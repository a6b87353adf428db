Module Module1
    ' Set in Form1_Load to LocalApplicationData\Video Duplicator, which holds the extracted
    ' ffmpeg.exe, black.jpg and blank.wav and the Videos folder for temp files.
    Public strProgramDataFolder As String

    Public Sub KillApp()
        End
    End Sub

    ''' <summary>
    ''' Makes a one second black, silent clip with the picture size, frame rate and audio sample
    ''' rate of strVideoFile, so that ConcatenateSingleVideo can join it to that video with stream
    ''' copy. Returns "ERROR" when strVideoFile has no video stream.
    ''' </summary>
    Public Function CreateBlankVideo(strVideoFile As String, blnShowConversion As Boolean) As String
        Dim ffmpegLocation As String = IO.Path.Combine(strProgramDataFolder, "ffmpeg.exe")
        Dim strOutputFile As String = strProgramDataFolder & "\Videos\blank.mp4"

        ' With no output file ffmpeg only lists the input's streams on stderr.
        Dim p1 As Process
        p1 = New Process()
        p1.StartInfo.FileName = ffmpegLocation
        p1.StartInfo.Arguments = "-i " & Chr(34) & strVideoFile & Chr(34)
        p1.StartInfo.UseShellExecute = False
        p1.StartInfo.RedirectStandardError = True
        p1.StartInfo.CreateNoWindow = True
        p1.Start()
        Dim strStreams As String = p1.StandardError.ReadToEnd()
        p1.WaitForExit()
        p1.Close()

        ' e.g. "Stream #0:0(und): Video: h264 (High), yuv420p(progressive), 320x240 [SAR 1:1 DAR 4:3], 25 fps, ..."
        Dim mVideo As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(strStreams, "Stream #.*?Video: .*? (\d+)x(\d+)[ ,].*? ([\d.]+) fps")
        If Not mVideo.Success Then Return "ERROR"
        ' e.g. "Stream #0:1(und): Audio: aac (LC), 44100 Hz, stereo, fltp, 128 kb/s"
        Dim mAudio As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(strStreams, "Stream #.*?Audio: .*? (\d+) Hz, (\w+)")

        Dim strArguments As String = "-y -loop 1 -framerate " & mVideo.Groups(3).Value & " -i " & Chr(34) & strProgramDataFolder & "\black.jpg" & Chr(34) & " -i " & Chr(34) & strProgramDataFolder & "\blank.wav" & Chr(34) & " -t 1"
        strArguments &= " -vf scale=" & mVideo.Groups(1).Value & ":" & mVideo.Groups(2).Value & ",format=yuv420p -r " & mVideo.Groups(3).Value & " -c:v libx264 -c:a aac"
        If mAudio.Success Then strArguments &= " -ar " & mAudio.Groups(1).Value & " -ac " & If(mAudio.Groups(2).Value = "mono", "1", "2")
        strArguments &= " " & Chr(34) & strOutputFile & Chr(34)
        If IO.File.Exists(strOutputFile) Then IO.File.Delete(strOutputFile)

        p1 = New Process()
        p1.StartInfo.FileName = "cmd.exe"
        If blnShowConversion = False Then
            p1.StartInfo.FileName = ffmpegLocation
            p1.StartInfo.Arguments = strArguments
            p1.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
        Else
            p1.StartInfo.Arguments = "/k " & Chr(34) & Chr(34) & ffmpegLocation & Chr(34) & " " & strArguments & Chr(34)
        End If
        p1.Start()
        p1.WaitForExit()
        p1.Close()

        If Not IO.File.Exists(strOutputFile) Then Return "ERROR"
        Return (strOutputFile)
    End Function
End Module
