<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.btnMergeVideos = New System.Windows.Forms.Button()
        Me.radIntroOutroFile = New System.Windows.Forms.RadioButton()
        Me.radIntroOutroFolder = New System.Windows.Forms.RadioButton()
        Me.chkAddToStart = New System.Windows.Forms.CheckBox()
        Me.chkAddToEnd = New System.Windows.Forms.CheckBox()
        Me.txtAddFileToStart = New System.Windows.Forms.TextBox()
        Me.txtAddFileToEnd = New System.Windows.Forms.TextBox()
        Me.txtMainFile = New System.Windows.Forms.TextBox()
        Me.lblMainFile = New System.Windows.Forms.Label()
        Me.lblMainFolder = New System.Windows.Forms.Label()
        Me.txtMainFolder = New System.Windows.Forms.TextBox()
        Me.btnBrowseMainVideo = New System.Windows.Forms.Button()
        Me.btnBrowseFolder = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowVideoConversionforDebuggingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.pnlAddEndLength = New System.Windows.Forms.Panel()
        Me.txtEndClipLength = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pnlAddStartLength = New System.Windows.Forms.Panel()
        Me.txtStartClipLength = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnBrowseSaveLocation = New System.Windows.Forms.Button()
        Me.lblSaveTo = New System.Windows.Forms.Label()
        Me.txtMergedLocation = New System.Windows.Forms.TextBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.picBottomAd = New System.Windows.Forms.PictureBox()
        Me.picRightAd = New System.Windows.Forms.PictureBox()
        Me.picLeftAd = New System.Windows.Forms.PictureBox()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.btnBrowseAddVideoToEnd = New System.Windows.Forms.Button()
        Me.btnBrowseAddVideoToStart = New System.Windows.Forms.Button()
        Me.txtTrimSecondsMainVideo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.pnlAddEndLength.SuspendLayout()
        Me.pnlAddStartLength.SuspendLayout()
        CType(Me.picBottomAd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRightAd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLeftAd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnMergeVideos
        '
        Me.btnMergeVideos.BackColor = System.Drawing.Color.LightGreen
        Me.btnMergeVideos.Font = New System.Drawing.Font("Arial", 11.25!)
        Me.btnMergeVideos.Location = New System.Drawing.Point(298, 427)
        Me.btnMergeVideos.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnMergeVideos.Name = "btnMergeVideos"
        Me.btnMergeVideos.Size = New System.Drawing.Size(133, 50)
        Me.btnMergeVideos.TabIndex = 16
        Me.btnMergeVideos.Text = "START"
        Me.btnMergeVideos.UseVisualStyleBackColor = False
        '
        'radIntroOutroFile
        '
        Me.radIntroOutroFile.AutoSize = True
        Me.radIntroOutroFile.Location = New System.Drawing.Point(63, 38)
        Me.radIntroOutroFile.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.radIntroOutroFile.Name = "radIntroOutroFile"
        Me.radIntroOutroFile.Size = New System.Drawing.Size(213, 19)
        Me.radIntroOutroFile.TabIndex = 0
        Me.radIntroOutroFile.TabStop = True
        Me.radIntroOutroFile.Text = "Add an intro/outro to a single video"
        Me.radIntroOutroFile.UseVisualStyleBackColor = True
        '
        'radIntroOutroFolder
        '
        Me.radIntroOutroFolder.AutoSize = True
        Me.radIntroOutroFolder.Location = New System.Drawing.Point(63, 76)
        Me.radIntroOutroFolder.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.radIntroOutroFolder.Name = "radIntroOutroFolder"
        Me.radIntroOutroFolder.Size = New System.Drawing.Size(266, 19)
        Me.radIntroOutroFolder.TabIndex = 1
        Me.radIntroOutroFolder.TabStop = True
        Me.radIntroOutroFolder.Text = "Add an intro/outro to all the videos in a folder"
        Me.radIntroOutroFolder.UseVisualStyleBackColor = True
        '
        'chkAddToStart
        '
        Me.chkAddToStart.AutoSize = True
        Me.chkAddToStart.Location = New System.Drawing.Point(63, 229)
        Me.chkAddToStart.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.chkAddToStart.Name = "chkAddToStart"
        Me.chkAddToStart.Size = New System.Drawing.Size(106, 19)
        Me.chkAddToStart.TabIndex = 6
        Me.chkAddToStart.Text = "Add intro video"
        Me.chkAddToStart.UseVisualStyleBackColor = True
        '
        'chkAddToEnd
        '
        Me.chkAddToEnd.AutoSize = True
        Me.chkAddToEnd.Location = New System.Drawing.Point(63, 292)
        Me.chkAddToEnd.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.chkAddToEnd.Name = "chkAddToEnd"
        Me.chkAddToEnd.Size = New System.Drawing.Size(110, 19)
        Me.chkAddToEnd.TabIndex = 10
        Me.chkAddToEnd.Text = "Add outro video"
        Me.chkAddToEnd.UseVisualStyleBackColor = True
        '
        'txtAddFileToStart
        '
        Me.txtAddFileToStart.Location = New System.Drawing.Point(63, 248)
        Me.txtAddFileToStart.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtAddFileToStart.Name = "txtAddFileToStart"
        Me.txtAddFileToStart.Size = New System.Drawing.Size(573, 21)
        Me.txtAddFileToStart.TabIndex = 8
        '
        'txtAddFileToEnd
        '
        Me.txtAddFileToEnd.Location = New System.Drawing.Point(63, 311)
        Me.txtAddFileToEnd.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtAddFileToEnd.Name = "txtAddFileToEnd"
        Me.txtAddFileToEnd.Size = New System.Drawing.Size(573, 21)
        Me.txtAddFileToEnd.TabIndex = 12
        '
        'txtMainFile
        '
        Me.txtMainFile.Location = New System.Drawing.Point(63, 147)
        Me.txtMainFile.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtMainFile.Name = "txtMainFile"
        Me.txtMainFile.Size = New System.Drawing.Size(573, 21)
        Me.txtMainFile.TabIndex = 4
        Me.txtMainFile.Visible = False
        '
        'lblMainFile
        '
        Me.lblMainFile.AutoSize = True
        Me.lblMainFile.Location = New System.Drawing.Point(61, 129)
        Me.lblMainFile.Name = "lblMainFile"
        Me.lblMainFile.Size = New System.Drawing.Size(68, 15)
        Me.lblMainFile.TabIndex = 9
        Me.lblMainFile.Text = "Main video:"
        Me.lblMainFile.Visible = False
        '
        'lblMainFolder
        '
        Me.lblMainFolder.AutoSize = True
        Me.lblMainFolder.Location = New System.Drawing.Point(103, 109)
        Me.lblMainFolder.Name = "lblMainFolder"
        Me.lblMainFolder.Size = New System.Drawing.Size(144, 15)
        Me.lblMainFolder.TabIndex = 11
        Me.lblMainFolder.Text = "Folder containing videos:"
        Me.lblMainFolder.Visible = False
        '
        'txtMainFolder
        '
        Me.txtMainFolder.Location = New System.Drawing.Point(106, 127)
        Me.txtMainFolder.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtMainFolder.Name = "txtMainFolder"
        Me.txtMainFolder.Size = New System.Drawing.Size(573, 21)
        Me.txtMainFolder.TabIndex = 2
        Me.txtMainFolder.Visible = False
        '
        'btnBrowseMainVideo
        '
        Me.btnBrowseMainVideo.Location = New System.Drawing.Point(642, 147)
        Me.btnBrowseMainVideo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnBrowseMainVideo.Name = "btnBrowseMainVideo"
        Me.btnBrowseMainVideo.Size = New System.Drawing.Size(24, 21)
        Me.btnBrowseMainVideo.TabIndex = 5
        Me.btnBrowseMainVideo.Text = ".."
        Me.btnBrowseMainVideo.UseVisualStyleBackColor = True
        Me.btnBrowseMainVideo.Visible = False
        '
        'btnBrowseFolder
        '
        Me.btnBrowseFolder.Location = New System.Drawing.Point(685, 127)
        Me.btnBrowseFolder.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnBrowseFolder.Name = "btnBrowseFolder"
        Me.btnBrowseFolder.Size = New System.Drawing.Size(24, 21)
        Me.btnBrowseFolder.TabIndex = 3
        Me.btnBrowseFolder.Text = ".."
        Me.btnBrowseFolder.UseVisualStyleBackColor = True
        Me.btnBrowseFolder.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OptionsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(7, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1089, 24)
        Me.MenuStrip1.TabIndex = 413
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowVideoConversionforDebuggingToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.OptionsToolStripMenuItem.Text = "File"
        '
        'ShowVideoConversionforDebuggingToolStripMenuItem
        '
        Me.ShowVideoConversionforDebuggingToolStripMenuItem.CheckOnClick = True
        Me.ShowVideoConversionforDebuggingToolStripMenuItem.Name = "ShowVideoConversionforDebuggingToolStripMenuItem"
        Me.ShowVideoConversionforDebuggingToolStripMenuItem.Size = New System.Drawing.Size(307, 22)
        Me.ShowVideoConversionforDebuggingToolStripMenuItem.Text = "Show video conversion info (for debugging)"
        Me.ShowVideoConversionforDebuggingToolStripMenuItem.Visible = False
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(307, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'pnlAddEndLength
        '
        Me.pnlAddEndLength.Controls.Add(Me.txtEndClipLength)
        Me.pnlAddEndLength.Controls.Add(Me.Label5)
        Me.pnlAddEndLength.Controls.Add(Me.Label4)
        Me.pnlAddEndLength.Location = New System.Drawing.Point(514, 21)
        Me.pnlAddEndLength.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pnlAddEndLength.Name = "pnlAddEndLength"
        Me.pnlAddEndLength.Size = New System.Drawing.Size(195, 36)
        Me.pnlAddEndLength.TabIndex = 434
        Me.pnlAddEndLength.Visible = False
        '
        'txtEndClipLength
        '
        Me.txtEndClipLength.Location = New System.Drawing.Point(68, 7)
        Me.txtEndClipLength.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtEndClipLength.Name = "txtEndClipLength"
        Me.txtEndClipLength.Size = New System.Drawing.Size(38, 21)
        Me.txtEndClipLength.TabIndex = 11
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 16)
        Me.Label5.TabIndex = 420
        Me.Label5.Text = "Length:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(112, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 16)
        Me.Label4.TabIndex = 422
        Me.Label4.Text = "seconds"
        '
        'pnlAddStartLength
        '
        Me.pnlAddStartLength.Controls.Add(Me.txtStartClipLength)
        Me.pnlAddStartLength.Controls.Add(Me.Label6)
        Me.pnlAddStartLength.Controls.Add(Me.Label7)
        Me.pnlAddStartLength.Location = New System.Drawing.Point(503, 76)
        Me.pnlAddStartLength.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pnlAddStartLength.Name = "pnlAddStartLength"
        Me.pnlAddStartLength.Size = New System.Drawing.Size(195, 36)
        Me.pnlAddStartLength.TabIndex = 433
        Me.pnlAddStartLength.Visible = False
        '
        'txtStartClipLength
        '
        Me.txtStartClipLength.Location = New System.Drawing.Point(68, 7)
        Me.txtStartClipLength.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtStartClipLength.Name = "txtStartClipLength"
        Me.txtStartClipLength.Size = New System.Drawing.Size(38, 21)
        Me.txtStartClipLength.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(3, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 16)
        Me.Label6.TabIndex = 417
        Me.Label6.Text = "Length:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(112, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(57, 16)
        Me.Label7.TabIndex = 419
        Me.Label7.Text = "seconds"
        '
        'btnBrowseSaveLocation
        '
        Me.btnBrowseSaveLocation.Location = New System.Drawing.Point(643, 374)
        Me.btnBrowseSaveLocation.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnBrowseSaveLocation.Name = "btnBrowseSaveLocation"
        Me.btnBrowseSaveLocation.Size = New System.Drawing.Size(24, 21)
        Me.btnBrowseSaveLocation.TabIndex = 15
        Me.btnBrowseSaveLocation.Text = ".."
        Me.btnBrowseSaveLocation.UseVisualStyleBackColor = True
        '
        'lblSaveTo
        '
        Me.lblSaveTo.AutoSize = True
        Me.lblSaveTo.Location = New System.Drawing.Point(62, 355)
        Me.lblSaveTo.Name = "lblSaveTo"
        Me.lblSaveTo.Size = New System.Drawing.Size(197, 15)
        Me.lblSaveTo.TabIndex = 436
        Me.lblSaveTo.Text = "Save merged video to this location:"
        '
        'txtMergedLocation
        '
        Me.txtMergedLocation.Location = New System.Drawing.Point(63, 374)
        Me.txtMergedLocation.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtMergedLocation.Name = "txtMergedLocation"
        Me.txtMergedLocation.Size = New System.Drawing.Size(573, 21)
        Me.txtMergedLocation.TabIndex = 14
        '
        'picBottomAd
        '
        Me.picBottomAd.Location = New System.Drawing.Point(181, 545)
        Me.picBottomAd.Name = "picBottomAd"
        Me.picBottomAd.Size = New System.Drawing.Size(728, 90)
        Me.picBottomAd.TabIndex = 438
        Me.picBottomAd.TabStop = False
        '
        'picRightAd
        '
        Me.picRightAd.Location = New System.Drawing.Point(919, 35)
        Me.picRightAd.Name = "picRightAd"
        Me.picRightAd.Size = New System.Drawing.Size(160, 600)
        Me.picRightAd.TabIndex = 439
        Me.picRightAd.TabStop = False
        '
        'picLeftAd
        '
        Me.picLeftAd.Location = New System.Drawing.Point(11, 35)
        Me.picLeftAd.Name = "picLeftAd"
        Me.picLeftAd.Size = New System.Drawing.Size(160, 600)
        Me.picLeftAd.TabIndex = 440
        Me.picLeftAd.TabStop = False
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.Label1)
        Me.pnlMain.Controls.Add(Me.txtTrimSecondsMainVideo)
        Me.pnlMain.Controls.Add(Me.Label2)
        Me.pnlMain.Controls.Add(Me.btnBrowseAddVideoToEnd)
        Me.pnlMain.Controls.Add(Me.btnBrowseAddVideoToStart)
        Me.pnlMain.Controls.Add(Me.radIntroOutroFile)
        Me.pnlMain.Controls.Add(Me.btnMergeVideos)
        Me.pnlMain.Controls.Add(Me.radIntroOutroFolder)
        Me.pnlMain.Controls.Add(Me.btnBrowseSaveLocation)
        Me.pnlMain.Controls.Add(Me.chkAddToStart)
        Me.pnlMain.Controls.Add(Me.lblSaveTo)
        Me.pnlMain.Controls.Add(Me.chkAddToEnd)
        Me.pnlMain.Controls.Add(Me.txtMergedLocation)
        Me.pnlMain.Controls.Add(Me.txtAddFileToStart)
        Me.pnlMain.Controls.Add(Me.pnlAddEndLength)
        Me.pnlMain.Controls.Add(Me.txtAddFileToEnd)
        Me.pnlMain.Controls.Add(Me.pnlAddStartLength)
        Me.pnlMain.Controls.Add(Me.txtMainFile)
        Me.pnlMain.Controls.Add(Me.lblMainFile)
        Me.pnlMain.Controls.Add(Me.btnBrowseFolder)
        Me.pnlMain.Controls.Add(Me.txtMainFolder)
        Me.pnlMain.Controls.Add(Me.btnBrowseMainVideo)
        Me.pnlMain.Controls.Add(Me.lblMainFolder)
        Me.pnlMain.Location = New System.Drawing.Point(181, 34)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(728, 510)
        Me.pnlMain.TabIndex = 441
        '
        'btnBrowseAddVideoToEnd
        '
        Me.btnBrowseAddVideoToEnd.Location = New System.Drawing.Point(642, 311)
        Me.btnBrowseAddVideoToEnd.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnBrowseAddVideoToEnd.Name = "btnBrowseAddVideoToEnd"
        Me.btnBrowseAddVideoToEnd.Size = New System.Drawing.Size(24, 21)
        Me.btnBrowseAddVideoToEnd.TabIndex = 13
        Me.btnBrowseAddVideoToEnd.Text = ".."
        Me.btnBrowseAddVideoToEnd.UseVisualStyleBackColor = True
        '
        'btnBrowseAddVideoToStart
        '
        Me.btnBrowseAddVideoToStart.Location = New System.Drawing.Point(642, 248)
        Me.btnBrowseAddVideoToStart.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnBrowseAddVideoToStart.Name = "btnBrowseAddVideoToStart"
        Me.btnBrowseAddVideoToStart.Size = New System.Drawing.Size(24, 21)
        Me.btnBrowseAddVideoToStart.TabIndex = 9
        Me.btnBrowseAddVideoToStart.Text = ".."
        Me.btnBrowseAddVideoToStart.UseVisualStyleBackColor = True
        '
        'txtTrimSecondsMainVideo
        '
        Me.txtTrimSecondsMainVideo.Location = New System.Drawing.Point(98, 188)
        Me.txtTrimSecondsMainVideo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtTrimSecondsMainVideo.Name = "txtTrimSecondsMainVideo"
        Me.txtTrimSecondsMainVideo.Size = New System.Drawing.Size(31, 21)
        Me.txtTrimSecondsMainVideo.TabIndex = 7
        Me.txtTrimSecondsMainVideo.Text = "160"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(135, 190)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(224, 16)
        Me.Label1.TabIndex = 417
        Me.Label1.Text = "seconds from beginning of main video"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(60, 191)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 15)
        Me.Label2.TabIndex = 438
        Me.Label2.Text = "Trim"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1089, 645)
        Me.Controls.Add(Me.picLeftAd)
        Me.Controls.Add(Me.picRightAd)
        Me.Controls.Add(Me.picBottomAd)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.pnlMain)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Video Duplicator"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.pnlAddEndLength.ResumeLayout(False)
        Me.pnlAddEndLength.PerformLayout()
        Me.pnlAddStartLength.ResumeLayout(False)
        Me.pnlAddStartLength.PerformLayout()
        CType(Me.picBottomAd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRightAd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLeftAd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnMergeVideos As Button
    Friend WithEvents radIntroOutroFile As RadioButton
    Friend WithEvents radIntroOutroFolder As RadioButton
    Friend WithEvents chkAddToStart As CheckBox
    Friend WithEvents chkAddToEnd As CheckBox
    Friend WithEvents txtAddFileToStart As TextBox
    Friend WithEvents txtAddFileToEnd As TextBox
    Friend WithEvents txtMainFile As TextBox
    Friend WithEvents lblMainFile As Label
    Friend WithEvents lblMainFolder As Label
    Friend WithEvents txtMainFolder As TextBox
    Friend WithEvents btnBrowseMainVideo As Button
    Friend WithEvents btnBrowseFolder As Button
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents OptionsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ShowVideoConversionforDebuggingToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents pnlAddEndLength As Panel
    Friend WithEvents txtEndClipLength As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents pnlAddStartLength As Panel
    Friend WithEvents txtStartClipLength As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents btnBrowseSaveLocation As Button
    Friend WithEvents lblSaveTo As Label
    Friend WithEvents txtMergedLocation As TextBox
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents picBottomAd As PictureBox
    Friend WithEvents picRightAd As PictureBox
    Friend WithEvents picLeftAd As PictureBox
    Friend WithEvents pnlMain As Panel
    Friend WithEvents btnBrowseAddVideoToEnd As Button
    Friend WithEvents btnBrowseAddVideoToStart As Button
    Friend WithEvents HelpToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents txtTrimSecondsMainVideo As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
End Class
