' Merges an optional intro clip and an optional outro clip onto one main video, or onto each video
' in a folder, by running an extracted ffmpeg.exe as a child process. On load the form reads
' branding and ad settings from a Resources.resx file, copies ffmpeg and two helper files out of
' the assembly's embedded resources into a per-user data folder, and lays out the ad picture
' boxes. The merge button validates the inputs, optionally trims the main video with TrimVideo,
' then joins clips pairwise with ConcatenateSingleVideo. That function always writes the same
' merged.mp4 under the Videos subfolder, so each result is moved to its destination or fed into
' the next join before that name is reused. Settings are written before each merge and on close,
' while RestoreSettings resets the fields at load.
Imports System.IO
Public Class Form1
    Private blnZalnezoMachine As Boolean
    ''' <summary>
    ''' Click targets for the three ad picture boxes, read from the resx at load; each is handed
    ''' straight to Process.Start when its picture is clicked.
    ''' </summary>
    Dim strGLOBAL_BottomAdLink As String
    Dim strGLOBAL_LeftAdLink As String
    Dim strGLOBAL_RightAdLink As String
    ''' <summary>
    ''' Read from the resx at load and used only to pass on to the About dialog.
    ''' </summary>
    Dim strCompanyName As String

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Load builds the data folder, reads the resx, extracts the tools, sizes the window for the
    ''' visible ads, moves the folder-mode controls onto the file-mode slots and finally resets the
    ''' inputs. RestoreSettings comes last because it sets radIntroOutroFile, whose CheckedChanged
    ''' handler toggles those same moved controls.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' LocalApplicationData is the user's own, so each user extracts the tools and keeps temp
        ' videos where no other user's files are in the way.
        strProgramDataFolder = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Video Duplicator"

        ' Both folders must exist before the tools are extracted below and before ffmpeg writes
        ' temp1.ts, temp2.ts, merged.mp4 and trimmed_main.mp4 into Videos.
        If Not Directory.Exists(strProgramDataFolder) Then Directory.CreateDirectory(strProgramDataFolder)
        If Not Directory.Exists(strProgramDataFolder & "\Videos\") Then Directory.CreateDirectory(strProgramDataFolder & "\Videos\")

        blnZalnezoMachine = Directory.Exists("C:\Users\devuser\Documents\Visual Studio 2017\Projects\SampleProject")

        Dim strProduct As String
        Dim blnInsertBottomAd As Boolean
        Dim blnInsertLeftAd As Boolean
        Dim blnInsertRightAd As Boolean

        Dim rsxr As System.Resources.ResXResourceSet
        ' The name is relative, so the file is looked up in the process's current directory. The
        ' check uses lower case and the open uses "Resources.resx"; both find the same file
        ' because Windows file names are case-insensitive.
        If File.Exists("resources.resx") Then
            rsxr = New System.Resources.ResXResourceSet("Resources.resx")
            strProduct = rsxr.GetString("txtName")
            strCompanyName = rsxr.GetString("txtCompanyName")
            ' GetObject returns Object, so the resx entry must hold a Boolean or a value VB can
            ' convert to one, or this assignment throws.
            blnInsertBottomAd = rsxr.GetObject("chkInsertBottomAd")
            strGLOBAL_BottomAdLink = rsxr.GetString("txtAdLink728x90")
            blnInsertLeftAd = rsxr.GetObject("chkInsertLeftAd")
            blnInsertRightAd = rsxr.GetObject("chkInsertRightAd")
            strGLOBAL_LeftAdLink = rsxr.GetString("txtAdLink160x600_LEFT")
            strGLOBAL_RightAdLink = rsxr.GetString("txtAdLink160x600_RIGHT")

            ' The product name becomes the window title, which later captions the validation and
            ' success message boxes and is passed to the About dialog as the software name.
            Me.Text = strProduct

            ' FileMode.Create overwrites any earlier copy on every start, so the files on disk
            ' always match the embedded resources.
            ExtractFileFromResource("Video_Duplicator.ffmpeg.exe", strProgramDataFolder & "\ffmpeg.exe")
            ExtractFileFromResource("Video_Duplicator.black.jpg", strProgramDataFolder & "\black.jpg")
            ExtractFileFromResource("Video_Duplicator.blank.wav", strProgramDataFolder & "\blank.wav")
        Else
            MsgBox("Required RESX file is missing. The software will close.", , "Error")
            KillApp()
        End If


        '_____________________________________________________
        'when the pictureboxes are visible, add the images to them
        If blnInsertBottomAd = True Then
            picBottomAd.Visible = True
            ' With ignoreCase True the key is found whatever its case in the resx; the stored
            ' value must be an Image for the assignment to work.
            picBottomAd.Image = rsxr.GetObject("bottom_png", True)
        Else
            picBottomAd.Visible = False
        End If
        If blnInsertLeftAd = True Then
            picLeftAd.Visible = True
            picLeftAd.Image = rsxr.GetObject("left_png", True)
        Else
            picLeftAd.Visible = False
        End If
        If blnInsertRightAd = True Then
            picRightAd.Visible = True
            picRightAd.Image = rsxr.GetObject("right_png", True)
        Else
            picRightAd.Visible = False
        End If

        ''''''''''''''''''''''
        'adjust the width and height and left/top coords of all the ads based on which are visible
        If blnInsertLeftAd = False And blnInsertRightAd = False And blnInsertBottomAd = False Then
            ' No ads: the window shrinks to the panel, so a 600 by 400 panel gives a window 600
            ' wide and 475 high.
            pnlMain.Top = 30
            pnlMain.Left = 0
            Me.Width = pnlMain.Width
            Me.Height = pnlMain.Height + 75
        ElseIf blnInsertLeftAd = False And blnInsertRightAd = False And blnInsertBottomAd = True Then
            ' Bottom ad only: the width follows the ad plus 35 pixels, so an ad 728 wide gives a
            ' 763 pixel window; the height keeps its designer value.
            pnlMain.Left = 0
            picBottomAd.Left = 10
            Me.Width = picBottomAd.Width + 35
        ElseIf blnInsertLeftAd = True And blnInsertRightAd = False And blnInsertBottomAd = True Then
            ' Left and bottom: the right ad box stays hidden, but its designer position still
            ' marks where the window is cut off, 15 pixels past its left edge.
            Me.Width = picRightAd.Left + 15
        ElseIf blnInsertLeftAd = True And blnInsertRightAd = False And blnInsertBottomAd = False Then
            ' Left only: the window is cut exactly at the hidden right ad's left edge, and the
            ' height reaches 50 pixels below the left ad's bottom.
            pnlMain.Top = 50
            Me.Width = picRightAd.Left
            Me.Height = picLeftAd.Top + picLeftAd.Height + 50
        ElseIf blnInsertLeftAd = False And blnInsertRightAd = True And blnInsertBottomAd = False Then
            pnlMain.Top = 50
            pnlMain.Left = 0
            ' Right only: with a 600 wide panel and a 160 wide ad, the ad lands at 615 and the
            ' window is 600+15+160+15+10 = 800 wide. The height uses the hidden left ad's designer
            ' box.
            picRightAd.Left = pnlMain.Left + pnlMain.Width + 15
            Me.Width = pnlMain.Width + 15 + picRightAd.Width + 15 + 10
            Me.Height = picLeftAd.Top + picLeftAd.Height + 50
        ElseIf blnInsertLeftAd = False And blnInsertRightAd = True And blnInsertBottomAd = True Then
            'BOTTOM AND RIGHT AD ONLY
            pnlMain.Left = 10
            ' Bottom and right: the width is based on the bottom ad rather than the panel, so a
            ' 728 wide bottom ad and a 160 wide right ad give 728+15+160+15+15 = 933.
            picRightAd.Left = pnlMain.Left + pnlMain.Width + 10
            picBottomAd.Left = 10
            Me.Width = picBottomAd.Width + 15 + picRightAd.Width + 15 + 15
        ElseIf blnInsertLeftAd = True And blnInsertRightAd = True And blnInsertBottomAd = False Then
            ' Left and right: only the panel's top moves; sizes keep their designer values, as in
            ' the all-ads case that follows.
            pnlMain.Top = 50
        ElseIf blnInsertLeftAd = True And blnInsertRightAd = True And blnInsertBottomAd = True Then
            'ALL ADS SHOWING

        End If

        ' The folder controls take over the file controls' positions, so both modes share one row
        ' and the radio handler only has to switch visibility.
        lblMainFolder.Left = lblMainFile.Left
        lblMainFolder.Top = lblMainFile.Top
        txtMainFolder.Left = txtMainFile.Left
        txtMainFolder.Top = txtMainFile.Top
        btnBrowseFolder.Left = btnBrowseMainVideo.Left
        btnBrowseFolder.Top = btnBrowseMainVideo.Top

        ' If this changes radIntroOutroFile's state, its CheckedChanged handler runs and fills in
        ' the default merged-file path.
        RestoreSettings()
    End Sub

    ''' <summary>
    ''' Copies the text fields, the mode radios and the two add checkboxes into My.Settings, and
    ''' Save persists them for the current user; it runs before each merge and again when the form
    ''' closes.
    ''' </summary>
    Private Sub SaveSettings()
        My.Settings.txtMainFolder = txtMainFolder.Text
        My.Settings.txtMainFile = txtMainFile.Text
        My.Settings.txtStartClipLength = txtStartClipLength.Text
        My.Settings.txtEndClipLength = txtEndClipLength.Text
        My.Settings.txtAddFileToStart = txtAddFileToStart.Text
        My.Settings.txtAddFileToEnd = txtAddFileToEnd.Text
        My.Settings.txtMergedLocation = txtMergedLocation.Text
        My.Settings.txtTrimSecondsMainVideo = txtTrimSecondsMainVideo.Text

        My.Settings.radIntroOutroFile = radIntroOutroFile.Checked
        My.Settings.radIntroOutroFolder = radIntroOutroFolder.Checked
        My.Settings.chkAddToStart = chkAddToStart.Checked
        My.Settings.chkAddToEnd = chkAddToEnd.Checked

        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Puts every input back to a fixed starting state rather than reading My.Settings: file mode,
    ''' no intro or outro, empty paths and no trim.
    ''' </summary>
    Private Sub RestoreSettings()
        txtMainFolder.Text = ""
        txtMainFile.Text = ""
        txtStartClipLength.Text = ""
        txtEndClipLength.Text = ""
        txtAddFileToStart.Text = ""
        txtAddFileToEnd.Text = ""
        txtMergedLocation.Text = ""
        ' "0" is the value the merge code treats as no trim, and it also passes the IsNumeric
        ' check there.
        txtTrimSecondsMainVideo.Text = "0"

        radIntroOutroFile.Checked = True
        radIntroOutroFolder.Checked = False
        chkAddToStart.Checked = False
        chkAddToEnd.Checked = False
    End Sub

    ''' <summary>
    ''' Both radios share this handler, so a switch runs it twice, once for the radio turning off
    ''' and once for the one turning on; each pass reads the current state, so the outcome is the
    ''' same.
    ''' </summary>
    Private Sub RadIntroOutroFile_CheckedChanged(sender As Object, e As EventArgs) Handles radIntroOutroFile.CheckedChanged, radIntroOutroFolder.CheckedChanged
        txtMainFile.Top = txtMainFolder.Top
        If radIntroOutroFile.Checked = True Then
            lblMainFile.Visible = True
            txtMainFile.Visible = True
            btnBrowseMainVideo.Visible = True
            txtMainFolder.Visible = False
            btnBrowseFolder.Visible = False
            lblMainFolder.Visible = False
            lblMainFile.Text = "Main video:"
            lblSaveTo.Text = "Save merged video to this location:"
            ' Each switch overwrites the destination with a default under My Documents: a
            ' merged.mp4 file in file mode, the folder itself in folder mode. Any path the user
            ' typed is replaced.
            txtMergedLocation.Text = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\merged.mp4"
        ElseIf radIntroOutroFolder.Checked = True Then
            lblMainFile.Visible = False
            txtMainFile.Visible = False
            btnBrowseMainVideo.Visible = False
            txtMainFolder.Visible = True
            btnBrowseFolder.Visible = True
            lblMainFolder.Visible = True
            lblMainFile.Text = "Folder containing videos:"
            lblSaveTo.Text = "Save merged videos to this folder:"
            txtMergedLocation.Text = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        End If
    End Sub

    ''' <summary>
    ''' Decides by extension alone, ignoring case: "Clip.MP4" and "a.wmv" pass, while "a.mov" or a
    ''' name with no extension fail. The file's content is not examined.
    ''' </summary>
    Public Function IsValidVideo(filename As String) As Boolean
        If LCase(filename).EndsWith(".mp4") Or LCase(filename).EndsWith(".mpg") Or LCase(filename).EndsWith(".mpeg") Or LCase(filename).EndsWith(".avi") Or LCase(filename).EndsWith(".wmv") Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Runs the whole merge on the UI thread; each ffmpeg call blocks in WaitForExit, so apart from
    ''' the single DoEvents below the window does not process messages until the merge ends.
    ''' </summary>
    Private Sub BtnMergeVideos_Click(sender As Object, e As EventArgs) Handles btnMergeVideos.Click
        'check everything is filled in correctly
        If radIntroOutroFile.Checked = True Or radIntroOutroFolder.Checked = True Then
            If radIntroOutroFolder.Checked = True And Not Directory.Exists(txtMainFolder.Text) Then
                MsgBox("The folder does not exist.", , Me.Text)
                txtMainFolder.Focus()
                Exit Sub
            End If

            If radIntroOutroFile.Checked = True And Not File.Exists(txtMainFile.Text) Then
                MsgBox("The main video does not exist.", , Me.Text)
                txtMainFile.Focus()
                Exit Sub
            End If

            If chkAddToStart.Checked = True And Not File.Exists(txtAddFileToStart.Text) Then
                MsgBox("The 'Add video/image to start' file does not exist.", , Me.Text)
                txtAddFileToStart.Focus()
                Exit Sub
            End If

            If chkAddToEnd.Checked = True And Not File.Exists(txtAddFileToEnd.Text) Then
                MsgBox("The 'Add video/image to end' file does not exist.", , Me.Text)
                txtAddFileToEnd.Focus()
                Exit Sub
            End If
        End If

        ' Non-numeric text such as "abc" or "" is reset to 0, meaning no trim; IsNumeric still
        ' accepts values like "1.5" or "-3".
        If Not IsNumeric(txtTrimSecondsMainVideo.Text) Then
            txtTrimSecondsMainVideo.Text = "0"
        End If

        SaveSettings()
        btnMergeVideos.Text = "MERGING..."
        btnMergeVideos.Enabled = False
        ' Lets the new caption and the disabled button paint before the blocking ffmpeg calls
        ' start.
        Application.DoEvents()

        ' Nothing means no intro; it is only passed on when chkAddToStart is checked, so
        ' ConcatenateSingleVideo does not receive it as Nothing.
        Dim strIntro As String = Nothing
        If chkAddToStart.Checked Then
            strIntro = txtAddFileToStart.Text
        End If

        Dim strOutro As String = Nothing
        If chkAddToEnd.Checked Then
            strOutro = txtAddFileToEnd.Text
        End If

        If radIntroOutroFile.Checked Then
            '_______________________________________
            'JOIN 2 VIDEOS
            Dim strConCatenated As String

            Dim strFile1 As String
            Dim strStartDestinationFile As String
            Dim strEndDestinationFile As String
            Dim strTrimmedMainVideoFullPath As String

            ' The comparison is on text, so "00" or "0.0" count as a trim and run ffmpeg with -ss
            ' 0.
            If IsNumeric(txtTrimSecondsMainVideo.Text) And txtTrimSecondsMainVideo.Text <> "0" Then
                ' The trim always writes the same trimmed_main.mp4, and from here on that copy is
                ' used in place of the main video.
                strTrimmedMainVideoFullPath = TrimVideo(txtMainFile.Text, txtTrimSecondsMainVideo.Text, strProgramDataFolder & "\Videos\trimmed_main.mp4")
            Else
                strTrimmedMainVideoFullPath = txtMainFile.Text
            End If
            strConCatenated = strTrimmedMainVideoFullPath

            If chkAddToStart.Checked Then
                ' The returned clip is joined with the intro, and that result with the main video,
                ' so the output order is this clip, then the intro, then the main video.
                strFile1 = CreateBlankVideo(strTrimmedMainVideoFullPath, ShowVideoConversionforDebuggingToolStripMenuItem.Checked)
                ' The literal "ERROR" is CreateBlankVideo's only failure signal. A trim longer than
                ' the video is the likely cause, so the hint is shown only when a trim was
                ' requested.
                If strFile1 = "ERROR" Then
                    If CInt(txtTrimSecondsMainVideo.Text) > 0 Then MsgBox("Please ensure the 'trim seconds from start' setting is shorter than the main video length and try again.")
                    btnMergeVideos.Enabled = True
                    btnMergeVideos.Text = "START"
                    Exit Sub
                End If

                ' Both calls return the same merged.mp4. Feeding the first result back works
                ' because ffmpeg copies it into temp1.ts before the second call's concat step
                ' overwrites merged.mp4 with -y.
                strFile1 = ConcatenateSingleVideo(strFile1, strIntro)
                strConCatenated = ConcatenateSingleVideo(strFile1, strTrimmedMainVideoFullPath)
                ' Success is judged only by merged.mp4 existing; on failure the button is
                ' restored, and the trim hint appears only if a trim was set.
                If Not File.Exists(strConCatenated) Then
                    If CInt(txtTrimSecondsMainVideo.Text) > 0 Then MsgBox("Please ensure the 'trim seconds from start' setting is shorter than the main video length and try again.")
                    btnMergeVideos.Enabled = True
                    btnMergeVideos.Text = "START"
                    Exit Sub
                End If
                ' Without an outro the intro result goes straight to the destination; with one,
                ' the move waits until the outro is joined below.
                If chkAddToEnd.Checked = False Then
                    strStartDestinationFile = txtMergedLocation.Text
                    ' File.Move fails when the target exists, so any earlier file at the
                    ' destination is deleted first.
                    If File.Exists(strStartDestinationFile) Then File.Delete(strStartDestinationFile)
                    File.Move(strConCatenated, strStartDestinationFile)
                End If
            End If

            'ADD ADW TO END OF MERGEDVIDEO
            If chkAddToEnd.Checked Then
                ' The outro is joined to the intro result when there is one, otherwise to the main
                ' video, trimmed or not.
                strFile1 = strTrimmedMainVideoFullPath
                If chkAddToStart.Checked Then strFile1 = strConCatenated
                strConCatenated = ConcatenateSingleVideo(strFile1, strOutro)
                If Not File.Exists(strConCatenated) Then
                    If CInt(txtTrimSecondsMainVideo.Text) > 0 Then MsgBox("Please ensure the 'trim seconds from start' setting is shorter than the main video length and try again.")
                    btnMergeVideos.Enabled = True
                    btnMergeVideos.Text = "START"
                    Exit Sub
                End If

                ' TrimEnd strips trailing backslashes, so a destination typed as "C:\out\" becomes
                ' the file path "C:\out".
                strEndDestinationFile = txtMergedLocation.Text.TrimEnd("\")
                If File.Exists(strEndDestinationFile) Then File.Delete(strEndDestinationFile)
                File.Move(strConCatenated, strEndDestinationFile)
            End If
            ' With neither intro nor outro the (trimmed) main video is the result. It is copied, as
            ' without a trim it is the user's own file.
            If chkAddToStart.Checked = False And chkAddToEnd.Checked = False Then File.Copy(strConCatenated, txtMergedLocation.Text, True)
            '_______________________________________

        ElseIf radIntroOutroFolder.Checked Then
            '_______________________________________
            'LOOP THROUGH FOLDER FILES
            Dim strFiles As String()
            ' GetFiles lists only the folder's top level and returns every file; non-video files
            ' are skipped in the loop but still counted in the progress caption.
            strFiles = Directory.GetFiles(txtMainFolder.Text)

            'Loop though strFiles   
            For iCount As Integer = 0 To strFiles.Count - 1
                ' For 12 files the third pass shows "MERGING 3/12...".
                btnMergeVideos.Text = "MERGING " & CStr(iCount + 1) & "/" & CStr(strFiles.Count) & "..."
                If IsValidVideo(strFiles(iCount)) Then
                    Dim strConCatenated As String
                    Dim strEndDestinationFile As String
                    Dim strTrimmedMainVideoFullPath As String

                    If IsNumeric(txtTrimSecondsMainVideo.Text) And txtTrimSecondsMainVideo.Text <> "0" Then
                        ' Each file's trim overwrites the same trimmed_main.mp4; TrimVideo deletes
                        ' it first, and the file is either joined or moved away before the next
                        ' file is processed.
                        strTrimmedMainVideoFullPath = TrimVideo(strFiles(iCount), txtTrimSecondsMainVideo.Text, strProgramDataFolder & "\Videos\trimmed_main.mp4")
                    Else
                        strTrimmedMainVideoFullPath = strFiles(iCount)
                    End If

                    If chkAddToStart.Checked Then
                        ' In folder mode the intro is placed directly before the main video, with
                        ' no CreateBlankVideo step as in single-file mode.
                        strConCatenated = ConcatenateSingleVideo(strIntro, strTrimmedMainVideoFullPath)
                        If Not File.Exists(strConCatenated) Then
                            If CInt(txtTrimSecondsMainVideo.Text) > 0 Then MsgBox("Please ensure the 'trim seconds from start' setting is shorter than the main video length and try again.")
                            btnMergeVideos.Enabled = True
                            btnMergeVideos.Text = "START"
                            Exit Sub
                        End If
                    Else
                        strConCatenated = strTrimmedMainVideoFullPath
                    End If

                    'ADD ADW TO END OF MERGEDVIDEO
                    If chkAddToEnd.Checked Then
                        strConCatenated = ConcatenateSingleVideo(strConCatenated, strOutro)
                        If Not File.Exists(strConCatenated) Then
                            If CInt(txtTrimSecondsMainVideo.Text) > 0 Then MsgBox("Please ensure the 'trim seconds from start' setting is shorter than the main video length and try again.")
                            btnMergeVideos.Enabled = True
                            btnMergeVideos.Text = "START"
                            Exit Sub
                        End If
                    End If

                    Dim iTotalFiles As Integer = 1 'will increment if a file, with the same name, exists
                    ' The output takes the source's name without its extension, and always gets .mp4
                    ' whatever the source extension.
                    strEndDestinationFile = txtMergedLocation.Text.TrimEnd("\") & "\" & Path.GetFileNameWithoutExtension(strFiles(iCount)) & ".mp4"
                    ' Existing files are never overwritten: if "clip.mp4" exists the name becomes
                    ' "clip (2).mp4", then "clip (3).mp4", until a free name is found.
                    Do While File.Exists(strEndDestinationFile)
                        iTotalFiles += 1
                        strEndDestinationFile = txtMergedLocation.Text.TrimEnd("\") & "\" & Path.GetFileNameWithoutExtension(strFiles(iCount)) & " (" & CStr(iTotalFiles) & ").mp4"
                    Loop

                    ' Moving the result away frees the fixed temporary name before the next file's
                    ' joins write it again.
                    File.Move(strConCatenated, strEndDestinationFile)
                End If
            Next
            '_______________________________________
        End If

        btnMergeVideos.Enabled = True
        btnMergeVideos.Text = "START"

        MsgBox("The videos were merged successfully.", , Me.Text)
    End Sub

    ''' <summary>
    ''' Joins two videos end to end without re-encoding. Each input is remuxed to an MPEG-TS file
    ''' with -c copy and the h264_mp4toannexb filter, then ffmpeg's concat: protocol reads the two
    ''' .ts files as one stream into merged.mp4, with aac_adtstoasc converting the AAC headers for
    ''' MP4. Because streams are copied, both inputs need matching codecs and parameters. ffmpeg's
    ''' exit code is not read; callers test whether merged.mp4 exists.
    ''' </summary>
    Private Function ConcatenateSingleVideo(strVideo1 As String, strVideo2 As String) As String
        Dim ffmpegLocation As String = Path.Combine(strProgramDataFolder, "ffmpeg.exe")

        Dim strArguments As String = "-i " & Chr(34) & strVideo1 & Chr(34) & " -c copy -bsf:v h264_mp4toannexb -f mpegts -y " & Chr(34) & strProgramDataFolder & "\Videos\temp1.ts" & Chr(34)
        Dim p1 As Process
        p1 = New Process()
        ' cmd.exe is replaced by ffmpeg itself unless the debug menu item is checked. In debug
        ' mode /k keeps the console open, so WaitForExit returns only after the user closes that
        ' window.
        p1.StartInfo.FileName = "cmd.exe"
        If ShowVideoConversionforDebuggingToolStripMenuItem.Checked = False Then
            p1.StartInfo.FileName = ffmpegLocation
            p1.StartInfo.Arguments = strArguments
            p1.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
        Else
            ' The extra outer quote pair is there because cmd /k strips the first and last quote
            ' of a line that starts with one; without it the quoted ffmpeg path would lose its
            ' opening quote.
            p1.StartInfo.Arguments = "/k " & Chr(34) & Chr(34) & ffmpegLocation & Chr(34) & " " & strArguments & Chr(34)
        End If
        p1.Start()
        p1.WaitForExit()
        p1.Close()

        strArguments = "-i " & Chr(34) & strVideo2 & Chr(34) & " -c copy -bsf:v h264_mp4toannexb -f mpegts -y " & Chr(34) & strProgramDataFolder & "\Videos\temp2.ts" & Chr(34)
        p1 = New Process()
        p1.StartInfo.FileName = "cmd.exe"
        If ShowVideoConversionforDebuggingToolStripMenuItem.Checked = False Then
            p1.StartInfo.FileName = ffmpegLocation
            p1.StartInfo.Arguments = strArguments
            p1.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
        Else
            p1.StartInfo.Arguments = "/k " & Chr(34) & Chr(34) & ffmpegLocation & Chr(34) & " " & strArguments & Chr(34)
        End If
        p1.Start()
        p1.WaitForExit()
        p1.Close()


        ' -analyzeduration is in microseconds, so 15M lets ffmpeg probe up to 15 seconds of the
        ' joined stream. The concat: list writes "videos" in lower case, which resolves to the
        ' same folder on Windows.
        strArguments = "-analyzeduration 15M -i " & Chr(34) & "concat:" & strProgramDataFolder & "\videos\temp1.ts|" & strProgramDataFolder & "\videos\temp2.ts" & Chr(34) & " -c copy -bsf:a aac_adtstoasc -y " & Chr(34) & strProgramDataFolder & "\Videos\merged.mp4" & Chr(34)
        p1 = New Process()
        p1.StartInfo.FileName = "cmd.exe"
        If ShowVideoConversionforDebuggingToolStripMenuItem.Checked = False Then
            p1.StartInfo.FileName = ffmpegLocation
            p1.StartInfo.Arguments = strArguments
            p1.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
        Else
            p1.StartInfo.Arguments = "/k " & Chr(34) & Chr(34) & ffmpegLocation & Chr(34) & " " & strArguments & Chr(34)
        End If
        p1.Start()
        p1.WaitForExit()
        p1.Close()

        ' File.Delete does not throw when a file is absent, so these run even if an earlier ffmpeg
        ' step produced nothing.
        File.Delete(strProgramDataFolder & "\Videos\temp1.ts")
        File.Delete(strProgramDataFolder & "\Videos\temp2.ts")

        Return (strProgramDataFolder & "\Videos\merged.mp4")
    End Function

    ''' <summary>
    ''' Drops the first strStartTime seconds. The text goes through CInt, so "7.6" becomes 8 and
    ''' non-numeric text throws. With -ss after -i, ffmpeg decodes and discards up to that point and
    ''' re-encodes the rest for the .mp4 output. The output path is returned whether or not ffmpeg
    ''' succeeded.
    ''' </summary>
    Private Function TrimVideo(strVideoFile As String, strStartTime As String, strOutputFile As String) As String
        Dim ffmpegLocation As String = Path.Combine(strProgramDataFolder, "ffmpeg.exe")

        Dim iStartTime As Integer = CInt(strStartTime)
        ' Deleting first means a failed run leaves no output, rather than a file from an earlier
        ' trim.
        If File.Exists(strOutputFile) Then File.Delete(strOutputFile)
        'ffmpeg -i "FILE.MP4" -ss 20 "TRIMMED.MP4"
        Dim strArguments As String = "-i " & Chr(34) & strVideoFile & Chr(34) & " -ss " & CStr(iStartTime) & " " & Chr(34) & strOutputFile & Chr(34)
        Dim p1 As Process
        p1 = New Process()
        p1.StartInfo.FileName = "cmd.exe"
        If ShowVideoConversionforDebuggingToolStripMenuItem.Checked = False Then
            p1.StartInfo.FileName = ffmpegLocation
            p1.StartInfo.Arguments = strArguments
            p1.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
        Else
            p1.StartInfo.Arguments = "/k " & Chr(34) & Chr(34) & ffmpegLocation & Chr(34) & " " & strArguments & Chr(34)
        End If
        p1.Start()
        p1.WaitForExit()
        p1.Close()

        Return (strOutputFile)
    End Function

    Private Sub ChkAddToStart_CheckedChanged(sender As Object, e As EventArgs) Handles chkAddToStart.CheckedChanged
        ' The path box is editable only while the box is ticked; focusing an empty box prompts for
        ' a path, and Focus has no effect once the box is disabled again.
        txtAddFileToStart.Enabled = chkAddToStart.Checked
        If txtAddFileToStart.Text = "" Then txtAddFileToStart.Focus()
    End Sub

    Private Sub ChkAddToEnd_CheckedChanged(sender As Object, e As EventArgs) Handles chkAddToEnd.CheckedChanged
        txtAddFileToEnd.Enabled = chkAddToEnd.Checked
        If txtAddFileToEnd.Text = "" Then txtAddFileToEnd.Focus()
    End Sub

    Private Sub TxtAddFileToStart_TextChanged(sender As Object, e As EventArgs) Handles txtAddFileToStart.TextChanged

    End Sub

    Private Sub TxtAddFileToEnd_TextChanged(sender As Object, e As EventArgs) Handles txtAddFileToEnd.TextChanged

    End Sub

    Private Sub BtnBrowseFolder_Click(sender As Object, e As EventArgs) Handles btnBrowseFolder.Click
        ' Any result other than Cancel is taken as a chosen folder.
        If FolderBrowserDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            txtMainFolder.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub BtnBrowseSaveLocation_Click(sender As Object, e As EventArgs) Handles btnBrowseSaveLocation.Click
        ' The dialog follows the mode: a folder picker in folder mode, and a save dialog limited
        ' to .mp4 in single-file mode.
        If radIntroOutroFolder.Checked Then
            If FolderBrowserDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
                txtMergedLocation.Text = FolderBrowserDialog1.SelectedPath
            End If
        Else
            SaveFileDialog1.DefaultExt = "*.mp4"
            SaveFileDialog1.Filter = "MP4 Files|*.mp4"
            Dim result As DialogResult = SaveFileDialog1.ShowDialog()
            If result = DialogResult.OK Then
                txtMergedLocation.Text = SaveFileDialog1.FileName
            End If
        End If
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Saving here as well as before each merge means edits made without merging are kept too.
        SaveSettings()
        KillApp()
    End Sub

    Private Sub PicLeftAd_Click(sender As Object, e As EventArgs) Handles picLeftAd.Click
        ' Process.Start hands the link to the shell, so a web address opens in the default
        ' browser.
        System.Diagnostics.Process.Start(strGLOBAL_LeftAdLink)
    End Sub
    Private Sub PicBottomAd_Click(sender As Object, e As EventArgs) Handles picBottomAd.Click
        System.Diagnostics.Process.Start(strGLOBAL_BottomAdLink)
    End Sub
    Private Sub PicRightAd_Click(sender As Object, e As EventArgs) Handles picRightAd.Click
        System.Diagnostics.Process.Start(strGLOBAL_RightAdLink)
    End Sub

    Private Sub BtnBrowseFile_Click(sender As Object, e As EventArgs) Handles btnBrowseMainVideo.Click
        ' The three browse handlers share OpenFileDialog1, so each resets the filter and file name
        ' to keep a previous choice from carrying over.
        OpenFileDialog1.DefaultExt = "*.*"
        OpenFileDialog1.Filter = "All files|*.*"
        OpenFileDialog1.FileName = ""
        Dim result As DialogResult = OpenFileDialog1.ShowDialog()
        If result = DialogResult.OK Then
            txtMainFile.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub btnBrowseAddVideoToEnd_Click(sender As Object, e As EventArgs) Handles btnBrowseAddVideoToEnd.Click
        OpenFileDialog1.DefaultExt = "*.*"
        OpenFileDialog1.Filter = "All files|*.*"
        OpenFileDialog1.FileName = ""
        Dim result As DialogResult = OpenFileDialog1.ShowDialog()
        If result = DialogResult.OK Then
            txtAddFileToEnd.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub BtnBrowseAddVideoToStart_Click(sender As Object, e As EventArgs) Handles btnBrowseAddVideoToStart.Click
        OpenFileDialog1.DefaultExt = "*.*"
        OpenFileDialog1.Filter = "All files|*.*"
        OpenFileDialog1.FileName = ""
        Dim result As DialogResult = OpenFileDialog1.ShowDialog()
        If result = DialogResult.OK Then
            txtAddFileToStart.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        ' Passes the company name from the resx and the window title to the About form, then shows
        ' it modally.
        Dim f As New frmAbout()
        f.strCompanyName = strCompanyName
        f.strSoftwareName = Me.Text
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' Copies one embedded manifest resource to disk. The name must be the full manifest name,
    ''' which in VB is the root namespace plus the file name; an unmatched name makes
    ''' GetManifestResourceStream return Nothing, and CopyTo then throws.
    ''' </summary>
    Public Sub ExtractFileFromResource(resourceName As String, strDestinationFilename As String)
        Using resourceStream As Stream = System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(resourceName)
            'Create file to copy embedded resource in
            Using fileStream As New FileStream(strDestinationFilename, IO.FileMode.Create, IO.FileAccess.Write)
                resourceStream.CopyTo(fileStream)
            End Using
        End Using
    End Sub

End Class
