<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The tests share process-wide state such as Environment.CurrentDirectory and the open forms,
''' which is why the assembly attribute above turns off parallel runs.
''' </summary>
Public Class Form1Tests
    <Fact>
    Public Sub WindowStartsTitledFromResourcesWithFileControlsThenFolderControls()
        ' Form1 reads resources.resx from the current directory, so the output folder holding the
        ' built one must be current before the form is made.
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Dim f As New Form1()
        f.Show()
        Assert.Equal("Video Duplicator", f.Text)
        Assert.False(f.picBottomAd.Visible Or f.picLeftAd.Visible Or f.picRightAd.Visible)
        Assert.Equal(f.pnlMain.Width, f.Width)
        ' With no banners the form is exactly as wide as the main panel and 75 pixels taller than
        ' it.
        Assert.Equal(f.pnlMain.Height + 75, f.Height)
        Assert.True(f.txtMainFile.Visible And f.btnBrowseMainVideo.Visible)
        Assert.False(f.txtMainFolder.Visible Or f.btnBrowseFolder.Visible)
        ' Loading the form has set strProgramDataFolder and unpacked ffmpeg.exe into it.
        Assert.True(File.Exists(Path.Combine(strProgramDataFolder, "ffmpeg.exe")))

        ' Folder mode swaps the file box and its button for the folder controls at the same spot
        ' and relabels the save target.
        f.radIntroOutroFolder.Checked = True
        Assert.True(f.txtMainFolder.Visible And f.btnBrowseFolder.Visible And f.lblMainFolder.Visible)
        Assert.False(f.txtMainFile.Visible Or f.btnBrowseMainVideo.Visible)
        Assert.Equal(f.txtMainFile.Location, f.txtMainFolder.Location)
        Assert.Equal("Save merged videos to this folder:", f.lblSaveTo.Text)
        f.Hide()
    End Sub

    <Fact>
    Public Sub HelpAboutShowsNameAndCompany()
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Dim f As New Form1()
        f.Show()
        Dim strShown As String = Nothing
        ' The menu click blocks while the modal About box is open, so the handler reads the labels
        ' and presses OK to let it return.
        AnswerDialogs(Sub() f.AboutToolStripMenuItem.PerformClick(),
                      Sub(dialog As Form)
                          Dim about As frmAbout = dialog
                          strShown = about.lblSoftwareName.Text & "|" & about.lblCompanyName.Text
                          about.btnOK.PerformClick()
                      End Sub)
        ' Both names come from the built resources.
        Assert.Equal("Video Duplicator|Company Name", strShown)
        f.Hide()
    End Sub

    ''' <summary>
    ''' One case shows the bottom and right banners, the other only the left, covering both layout
    ''' branches below.
    ''' </summary>
    <Theory>
    <InlineData(True, False, True)>
    <InlineData(False, True, False)>
    Public Sub AdBannersShowAndLayOut(blnBottom As Boolean, blnLeft As Boolean, blnRight As Boolean)
        ' A fresh folder with its own resources.resx makes Form1 load these ad settings instead of
        ' the built ones.
        Environment.CurrentDirectory = NewFolder("vd-ads")
        Using w As New Resources.ResXResourceWriter("resources.resx")
            w.AddResource("txtName", "Ads")
            w.AddResource("txtCompanyName", "Company Name")
            w.AddResource("chkInsertBottomAd", blnBottom)
            w.AddResource("chkInsertLeftAd", blnLeft)
            w.AddResource("chkInsertRightAd", blnRight)
            For Each strLink As String In {"txtAdLink728x90", "txtAdLink160x600_LEFT", "txtAdLink160x600_RIGHT"}
                w.AddResource(strLink, "")
            Next
            ' Tiny 2x2 bitmaps and empty links are enough for the banners to be loaded and placed.
            For Each strImage As String In {"bottom_png", "left_png", "right_png"}
                w.AddResource(strImage, New Bitmap(2, 2))
            Next
        End Using
        Dim f As New Form1()
        f.Show()
        ' A checked setting both loads the picture and shows its box; an unchecked one leaves it
        ' empty and hidden.
        Assert.Equal({blnBottom, blnLeft, blnRight}, {f.picBottomAd.Image IsNot Nothing, f.picLeftAd.Image IsNot Nothing, f.picRightAd.Image IsNot Nothing})
        Assert.Equal({blnBottom, blnLeft, blnRight}, {f.picBottomAd.Visible, f.picLeftAd.Visible, f.picRightAd.Visible})
        If blnRight Then
            ' The right banner sits 10 pixels right of the panel, and the width adds the bottom
            ' banner, the right banner and margins of 15, 15 and 15.
            Assert.Equal(f.pnlMain.Left + f.pnlMain.Width + 10, f.picRightAd.Left)
            Assert.Equal(10, f.picBottomAd.Left)
            Assert.Equal(f.picBottomAd.Width + 15 + f.picRightAd.Width + 15 + 15, f.Width)
        Else
            ' Without the right banner the panel moves down to 50, the form ends where the right
            ' box starts, and it leaves 50 pixels under the left banner.
            Assert.Equal(50, f.pnlMain.Top)
            Assert.Equal(f.picRightAd.Left, f.Width)
            Assert.Equal(f.picLeftAd.Top + f.picLeftAd.Height + 50, f.Height)
        End If
        f.Hide()
    End Sub

    <Fact>
    Public Sub FileExitClosesAndSavesSettings()
        ' The second start is another user's, after the first has unpacked the tools.
        For Each strUser As String In {Nothing, "65534"}
            ' Each round gets its own data folder, so Single below finds just that round's
            ' user.config.
            Dim strData As String = NewFolder("vd-data")
            Using p As Process = StartApp(AppDomain.CurrentDomain.BaseDirectory, strData, strUser)
                Dim strWindow As String = WaitForWindow("Video Duplicator")
                ' The two clicks, at fixed offsets in the window, open the File menu and pick
                ' Exit; the pause lets the menu appear first.
                Xdotool("mousemove --window " & strWindow & " 20 12 click 1")
                Threading.Thread.Sleep(1000)
                Xdotool("mousemove --window " & strWindow & " 60 37 click 1")
                Assert.True(p.WaitForExit(30000))
            End Using
            Dim strConfig As String = File.ReadAllText(Directory.GetFiles(strData, "user.config", SearchOption.AllDirectories).Single())
            ' The saved values are the defaults: file mode and a trim of 0.
            Assert.Matches("name=""radIntroOutroFile"" serializeAs=""String"">\s*<value>True</value>", strConfig)
            Assert.Matches("name=""txtTrimSecondsMainVideo"" serializeAs=""String"">\s*<value>0</value>", strConfig)
        Next
    End Sub

    <Fact>
    Public Sub MissingResourcesShowsMessageAndEndsProgram()
        ' An empty working folder holds no resources, so the program shows an Error box and ends
        ' only after it is dismissed, with exit code 0.
        Dim strEmpty As String = NewFolder("vd-empty")
        Using p As Process = StartApp(strEmpty, strEmpty)
            Dim strWindow As String = WaitForWindow("Error")
            Assert.False(p.HasExited)
            Xdotool("windowfocus --sync " & strWindow & " key Return")
            Assert.True(p.WaitForExit(30000))
            Assert.Equal(0, p.ExitCode)
        End Using
    End Sub
End Class
