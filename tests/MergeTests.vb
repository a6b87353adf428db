''' <summary>
''' Drives Form1's merge through its controls: each test fills the boxes, presses START through
''' ClickStart, then checks the collected message texts and the output files' length and streams
''' with Probe. xUnit makes a new instance for each test, so each test gets its own clip folder,
''' shown form and message list. Clips come from MakeClip with known whole-second lengths, so merged
''' durations are checked within 0.3 seconds of their sums.
''' </summary>
Public Class MergeTests
    Private ReadOnly strClips As String = NewFolder("vd-clips")
    Private ReadOnly f As Form1
    Private ReadOnly strMessages As New List(Of String)

    Public Sub New()
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        f = New Form1()
        f.Show()
    End Sub

    ' Clicks START and answers each MsgBox, keeping its text.
    Private Sub ClickStart()
        AnswerDialogs(Sub() f.btnMergeVideos.PerformClick(),
                      Sub(dialog As Form)
                          ' The message box keeps its text in a private msgbox_text field, read by
                          ' reflection; closing the box lets the START click return.
                          strMessages.Add(dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(dialog))
                          dialog.Close()
                      End Sub)
    End Sub

    <Fact>
    Public Sub SingleVideoGetsTrimmedWithIntroAndOutro()
        f.txtMainFile.Text = MakeClip(Path.Combine(strClips, "main.mp4"), 3)
        f.txtTrimSecondsMainVideo.Text = "1"
        f.chkAddToStart.Checked = True
        f.txtAddFileToStart.Text = MakeClip(Path.Combine(strClips, "intro.mp4"), 1)
        f.chkAddToEnd.Checked = True
        f.txtAddFileToEnd.Text = MakeClip(Path.Combine(strClips, "outro.mp4"), 1)
        f.txtMergedLocation.Text = Path.Combine(strClips, "merged.mp4")
        ' A file already at the target must be replaced, so Probe below only succeeds on the new
        ' merge.
        File.WriteAllText(f.txtMergedLocation.Text, "old")

        ClickStart()

        Assert.Equal({"The videos were merged successfully."}, strMessages)
        ' The blank clip (1 s), the intro (1 s), the main video less 1 s (2 s), the outro (1 s).
        Dim result As Tuple(Of Double, String) = Probe(f.txtMergedLocation.Text)
        ' 1 + 1 + 2 + 1 = 5 seconds, within 0.3 either way.
        Assert.InRange(result.Item1, 4.7, 5.3)
        Assert.Equal("video,audio", result.Item2)
        ' The button is back to START once the merge has finished.
        Assert.Equal("START", f.btnMergeVideos.Text)

        ' A trim alone still writes the trimmed main video to the chosen location.
        strMessages.Clear()
        f.chkAddToStart.Checked = False
        f.chkAddToEnd.Checked = False
        ClickStart()
        Assert.Equal({"The videos were merged successfully."}, strMessages)
        ' 3 seconds less the 1-second trim gives 2 seconds; no blank clip or other video is added
        ' this time.
        Assert.InRange(Probe(f.txtMergedLocation.Text).Item1, 1.7, 2.3)
        f.Hide()
    End Sub

    <Fact>
    Public Sub EveryVideoInFolderGetsIntroAndOutro()
        Dim strIn As String = NewFolder("vd-in")
        Dim strOut As String = NewFolder("vd-out")
        ' Clips of 2 and 1 seconds, one with an upper-case extension, beside a text file that must
        ' be skipped.
        MakeClip(Path.Combine(strIn, "one.mp4"), 2)
        MakeClip(Path.Combine(strIn, "Two.MP4"), 1)
        File.WriteAllText(Path.Combine(strIn, "notes.txt"), "not a video")
        ' The taken name makes the new output for one.mp4 come out as "one (2).mp4".
        File.WriteAllText(Path.Combine(strOut, "one.mp4"), "taken")
        f.radIntroOutroFolder.Checked = True
        ' The file mode's default save location gives way to a folder.
        Assert.True(Directory.Exists(f.txtMergedLocation.Text))
        f.txtMainFolder.Text = strIn
        f.chkAddToStart.Checked = True
        f.txtAddFileToStart.Text = MakeClip(Path.Combine(strClips, "intro.mp4"), 1)
        f.chkAddToEnd.Checked = True
        f.txtAddFileToEnd.Text = MakeClip(Path.Combine(strClips, "outro.mp4"), 1)
        f.txtMergedLocation.Text = strOut

        ClickStart()

        Assert.Equal({"The videos were merged successfully."}, strMessages)
        ' The outputs get a lower-case ".mp4", notes.txt yields nothing, and the existing one.mp4
        ' stays; ordinal order puts "T" before "o".
        Assert.Equal({"Two.mp4", "one (2).mp4", "one.mp4"}, Directory.GetFiles(strOut).Select(AddressOf Path.GetFileName).OrderBy(Function(s) s, StringComparer.Ordinal))
        ' Intro 1 + one.mp4 2 + outro 1 = 4 seconds.
        Assert.InRange(Probe(Path.Combine(strOut, "one (2).mp4")).Item1, 3.7, 4.3)
        Dim two As Tuple(Of Double, String) = Probe(Path.Combine(strOut, "Two.mp4"))
        ' Intro 1 + Two.MP4 1 + outro 1 = 3 seconds.
        Assert.InRange(two.Item1, 2.7, 3.3)
        Assert.Equal("video,audio", two.Item2)
        f.Hide()
    End Sub

    <Fact>
    Public Sub CheckedErrorsShowTheirMessageAndMergeNothing()
        Dim strMain As String = MakeClip(Path.Combine(strClips, "main.mp4"), 2)
        Dim strMissing As String = Path.Combine(strClips, "missing.mp4")
        f.txtMergedLocation.Text = Path.Combine(strClips, "merged.mp4")

        ' Each START below meets exactly one missing path, because the box from the step before is
        ' set back to a real clip, so each click adds one message, in this order.
        f.txtMainFile.Text = strMissing
        ClickStart()
        f.txtMainFile.Text = strMain
        f.chkAddToStart.Checked = True
        f.txtAddFileToStart.Text = strMissing
        ClickStart()
        f.txtAddFileToStart.Text = strMain
        f.chkAddToEnd.Checked = True
        f.txtAddFileToEnd.Text = strMissing
        ClickStart()
        f.radIntroOutroFolder.Checked = True
        f.txtMainFolder.Text = Path.Combine(strClips, "missing")
        ClickStart()
        Assert.Equal({"The main video does not exist.", "The 'Add video/image to start' file does not exist.", "The 'Add video/image to end' file does not exist.", "The folder does not exist."}, strMessages)
        ' None of the four failed checks wrote the merged file.
        Assert.False(File.Exists(f.txtMergedLocation.Text))

        ' A trim longer than the main video leaves CreateBlankVideo nothing to match.
        strMessages.Clear()
        f.radIntroOutroFile.Checked = True
        f.txtMergedLocation.Text = Path.Combine(strClips, "merged.mp4")
        f.chkAddToEnd.Checked = False
        ' The 5-second trim is longer than the 2-second main clip.
        f.txtTrimSecondsMainVideo.Text = "5"
        ClickStart()
        Assert.Equal({"Please ensure the 'trim seconds from start' setting is shorter than the main video length and try again."}, strMessages)
        ' After the error the button is enabled again and reads START.
        Assert.True(f.btnMergeVideos.Enabled)
        Assert.Equal("START", f.btnMergeVideos.Text)
        Assert.False(File.Exists(f.txtMergedLocation.Text))

        ' Non-numeric trim text becomes "0": the whole main video, then the outro.
        strMessages.Clear()
        f.chkAddToStart.Checked = False
        f.chkAddToEnd.Checked = True
        f.txtAddFileToEnd.Text = strMain
        ' "abc" is replaced by "0", so the whole 2-second main clip plus the same clip as outro
        ' gives 4 seconds.
        f.txtTrimSecondsMainVideo.Text = "abc"
        ClickStart()
        Assert.Equal("0", f.txtTrimSecondsMainVideo.Text)
        Assert.Equal({"The videos were merged successfully."}, strMessages)
        Assert.InRange(Probe(f.txtMergedLocation.Text).Item1, 3.7, 4.3)
        f.Hide()
    End Sub

    <Fact>
    Public Sub BrowseButtonsFillTheirBoxesFromTheDialogs()
        Dim strClip As String = MakeClip(Path.Combine(strClips, "main.mp4"), 1)
        Dim strSaveAs As String = Path.Combine(strClips, "saved.mp4")
        Dim fields As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        ' Mono's file dialogs are forms: type the name into the dialog's box and press its button.
        Dim pick = Sub(button As Button, dialog As CommonDialog, strAnswer As String)
                       AnswerDialogs(Sub() button.PerformClick(),
                                     Sub(form As Form)
                                         ' The private fields are read from the component object,
                                         ' not from the shown form: a file dialog gets the name
                                         ' typed and its Open or Save button pressed, while the
                                         ' folder browser simply takes OK.
                                         If TypeOf dialog Is FileDialog Then
                                             CType(GetType(FileDialog).GetField("fileNameComboBox", fields).GetValue(dialog), Control).Text = strAnswer
                                             CType(GetType(FileDialog).GetField("openSaveButton", fields).GetValue(dialog), Button).PerformClick()
                                         Else
                                             CType(GetType(FolderBrowserDialog).GetField("okButton", fields).GetValue(dialog), Button).PerformClick()
                                         End If
                                     End Sub)
                   End Sub

        pick(f.btnBrowseMainVideo, f.OpenFileDialog1, strClip)
        Assert.Equal(strClip, f.txtMainFile.Text)
        ' All three video boxes share OpenFileDialog1.
        pick(f.btnBrowseAddVideoToStart, f.OpenFileDialog1, strClip)
        Assert.Equal(strClip, f.txtAddFileToStart.Text)
        pick(f.btnBrowseAddVideoToEnd, f.OpenFileDialog1, strClip)
        Assert.Equal(strClip, f.txtAddFileToEnd.Text)
        pick(f.btnBrowseSaveLocation, f.SaveFileDialog1, strSaveAs)
        Assert.Equal(strSaveAs, f.txtMergedLocation.Text)

        f.radIntroOutroFolder.Checked = True
        ' The folder browser has no name to type, so the preset SelectedPath is what OK returns.
        f.FolderBrowserDialog1.SelectedPath = strClips
        pick(f.btnBrowseFolder, f.FolderBrowserDialog1, Nothing)
        Assert.Equal(strClips, f.txtMainFolder.Text)
        f.txtMergedLocation.Text = ""
        ' In folder mode the save location button uses FolderBrowserDialog1, which still holds
        ' strClips.
        pick(f.btnBrowseSaveLocation, f.FolderBrowserDialog1, Nothing)
        Assert.Equal(strClips, f.txtMergedLocation.Text)
        f.Hide()
    End Sub
End Class
