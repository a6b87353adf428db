' Stand-in for Windows' ffmpeg.exe, which can't be had here. It hands its arguments on to
' Debian's ffmpeg, lets its output through and returns its exit code. The Windows paths that
' Video Duplicator passes are turned into this machine's first: backslashes become slashes, a
' name whose letter case differs from the real file or folder takes the real one, and the paths
' that a "concat:" argument joins with "|" are turned one by one. It does not rely on MONO_IOMAP.
Module Program
    Function Main(args As String()) As Integer
        Dim strArguments As String = "-nostdin"
        For Each strArg As String In args
            If strArg.StartsWith("concat:") Then
                strArg = "concat:" & String.Join("|", strArg.Substring(7).Split("|"c).Select(AddressOf LocalPath))
            ElseIf strArg.Contains("\") Or strArg.StartsWith("/") Then
                strArg = LocalPath(strArg)
            End If
            strArguments &= " " & Chr(34) & strArg.Replace("\", "\\").Replace(Chr(34), "\" & Chr(34)) & Chr(34)
        Next

        Dim p1 As New Process()
        p1.StartInfo.FileName = "/usr/bin/ffmpeg"
        p1.StartInfo.Arguments = strArguments
        p1.StartInfo.UseShellExecute = False
        p1.Start()
        p1.WaitForExit()
        Return p1.ExitCode
    End Function

    ' Each part of the path takes the real entry's name: the exact one if it is there, else the
    ' one that differs only in letter case. A part that is not there yet (an output) stays.
    Function LocalPath(strPath As String) As String
        Dim strParts As String() = strPath.Replace("\", "/").Split("/"c)
        Dim strResult As String = strParts(0)
        For i As Integer = 1 To strParts.Length - 1
            Dim strFolder As String = If(strResult = "", "/", strResult)
            Dim strName As String = strParts(i)
            If strName <> "" And Directory.Exists(strFolder) Then
                Dim strNames As String() = Directory.GetFileSystemEntries(strFolder).Select(AddressOf Path.GetFileName).ToArray()
                If Not strNames.Contains(strName) Then
                    strName = If(strNames.FirstOrDefault(Function(s) String.Equals(s, strName, StringComparison.OrdinalIgnoreCase)), strName)
                End If
            End If
            strResult &= "/" & strName
        Next
        Return strResult
    End Function
End Module
