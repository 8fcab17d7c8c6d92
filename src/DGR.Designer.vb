<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DGR
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DGR))
        Me.MB = New System.Windows.Forms.MenuStrip
        Me.mFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.mWebSite = New System.Windows.Forms.ToolStripMenuItem
        Me.mNav = New System.Windows.Forms.ToolStripMenuItem
        Me.mBack = New System.Windows.Forms.ToolStripMenuItem
        Me.mNow = New System.Windows.Forms.ToolStripMenuItem
        Me.mForward = New System.Windows.Forms.ToolStripMenuItem
        Me.mAuthor = New System.Windows.Forms.ToolStripMenuItem
        Me.TB = New System.Windows.Forms.ToolStrip
        Me.bBack = New System.Windows.Forms.ToolStripButton
        Me.bNow = New System.Windows.Forms.ToolStripButton
        Me.bNext = New System.Windows.Forms.ToolStripButton
        Me.bDir = New System.Windows.Forms.ToolStripButton
        Me.bZip = New System.Windows.Forms.ToolStripButton
        Me.bSlide = New System.Windows.Forms.ToolStripDropDownButton
        Me.bSlideBack = New System.Windows.Forms.ToolStripMenuItem
        Me.bSlideForward = New System.Windows.Forms.ToolStripMenuItem
        Me.tbS1 = New System.Windows.Forms.ToolStripSeparator
        Me.bSlideOFF = New System.Windows.Forms.ToolStripMenuItem
        Me.bSlideON = New System.Windows.Forms.ToolStripMenuItem
        Me.tbS2 = New System.Windows.Forms.ToolStripSeparator
        Me.bSlideTimer = New System.Windows.Forms.ToolStripTextBox
        Me.ts1 = New System.Windows.Forms.ToolStripSeparator
        Me.SB = New System.Windows.Forms.StatusStrip
        Me.sbFileName = New System.Windows.Forms.ToolStripStatusLabel
        Me.sbFileSize = New System.Windows.Forms.ToolStripStatusLabel
        Me.sbL1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.sbImageSize = New System.Windows.Forms.ToolStripStatusLabel
        Me.sbL2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.sbPB = New System.Windows.Forms.ToolStripProgressBar
        Me.Pic = New System.Windows.Forms.PictureBox
        Me.Cal = New System.Windows.Forms.DateTimePicker
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.MB.SuspendLayout()
        Me.TB.SuspendLayout()
        Me.SB.SuspendLayout()
        CType(Me.Pic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MB
        '
        Me.MB.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mFile, Me.mHelp, Me.mNav, Me.mAuthor})
        Me.MB.Location = New System.Drawing.Point(0, 0)
        Me.MB.Name = "MB"
        Me.MB.Size = New System.Drawing.Size(658, 24)
        Me.MB.TabIndex = 0
        '
        'mFile
        '
        Me.mFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mExit})
        Me.mFile.Name = "mFile"
        Me.mFile.Size = New System.Drawing.Size(35, 20)
        Me.mFile.Text = "File"
        '
        'mExit
        '
        Me.mExit.Image = CType(resources.GetObject("mExit.Image"), System.Drawing.Image)
        Me.mExit.Name = "mExit"
        Me.mExit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.mExit.Size = New System.Drawing.Size(141, 22)
        Me.mExit.Text = "Exit"
        '
        'mHelp
        '
        Me.mHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mAbout, Me.mWebSite})
        Me.mHelp.Name = "mHelp"
        Me.mHelp.Size = New System.Drawing.Size(40, 20)
        Me.mHelp.Text = "Help"
        '
        'mAbout
        '
        Me.mAbout.Image = CType(resources.GetObject("mAbout.Image"), System.Drawing.Image)
        Me.mAbout.Name = "mAbout"
        Me.mAbout.Size = New System.Drawing.Size(128, 22)
        Me.mAbout.Text = "About"
        '
        'mWebSite
        '
        Me.mWebSite.Image = CType(resources.GetObject("mWebSite.Image"), System.Drawing.Image)
        Me.mWebSite.Name = "mWebSite"
        Me.mWebSite.Size = New System.Drawing.Size(128, 22)
        Me.mWebSite.Text = "Web Site"
        '
        'mNav
        '
        Me.mNav.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mBack, Me.mNow, Me.mForward})
        Me.mNav.Name = "mNav"
        Me.mNav.Size = New System.Drawing.Size(70, 20)
        Me.mNav.Text = "Navigation"
        Me.mNav.Visible = False
        '
        'mBack
        '
        Me.mBack.Name = "mBack"
        Me.mBack.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.mBack.Size = New System.Drawing.Size(163, 22)
        Me.mBack.Text = "Back"
        '
        'mNow
        '
        Me.mNow.Name = "mNow"
        Me.mNow.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mNow.Size = New System.Drawing.Size(163, 22)
        Me.mNow.Text = "Now"
        '
        'mForward
        '
        Me.mForward.Name = "mForward"
        Me.mForward.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.mForward.Size = New System.Drawing.Size(163, 22)
        Me.mForward.Text = "Forward"
        '
        'mAuthor
        '
        Me.mAuthor.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.mAuthor.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mAuthor.Name = "mAuthor"
        Me.mAuthor.Size = New System.Drawing.Size(244, 20)
        Me.mAuthor.Text = "Big Thank You to Jim Davis for Garfield"
        '
        'TB
        '
        Me.TB.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.TB.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.bBack, Me.bNow, Me.bNext, Me.bDir, Me.bZip, Me.bSlide, Me.ts1})
        Me.TB.Location = New System.Drawing.Point(0, 24)
        Me.TB.Name = "TB"
        Me.TB.Size = New System.Drawing.Size(658, 31)
        Me.TB.TabIndex = 1
        '
        'bBack
        '
        Me.bBack.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.bBack.Image = CType(resources.GetObject("bBack.Image"), System.Drawing.Image)
        Me.bBack.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bBack.Name = "bBack"
        Me.bBack.Size = New System.Drawing.Size(28, 28)
        '
        'bNow
        '
        Me.bNow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.bNow.Image = CType(resources.GetObject("bNow.Image"), System.Drawing.Image)
        Me.bNow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bNow.Name = "bNow"
        Me.bNow.Size = New System.Drawing.Size(28, 28)
        '
        'bNext
        '
        Me.bNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.bNext.Image = CType(resources.GetObject("bNext.Image"), System.Drawing.Image)
        Me.bNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bNext.Name = "bNext"
        Me.bNext.Size = New System.Drawing.Size(28, 28)
        '
        'bDir
        '
        Me.bDir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.bDir.Image = CType(resources.GetObject("bDir.Image"), System.Drawing.Image)
        Me.bDir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bDir.Name = "bDir"
        Me.bDir.Size = New System.Drawing.Size(28, 28)
        '
        'bZip
        '
        Me.bZip.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.bZip.Image = CType(resources.GetObject("bZip.Image"), System.Drawing.Image)
        Me.bZip.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bZip.Name = "bZip"
        Me.bZip.Size = New System.Drawing.Size(28, 28)
        '
        'bSlide
        '
        Me.bSlide.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.bSlide.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.bSlideBack, Me.bSlideForward, Me.tbS1, Me.bSlideOFF, Me.bSlideON, Me.tbS2, Me.bSlideTimer})
        Me.bSlide.Image = CType(resources.GetObject("bSlide.Image"), System.Drawing.Image)
        Me.bSlide.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bSlide.Name = "bSlide"
        Me.bSlide.Size = New System.Drawing.Size(37, 28)
        '
        'bSlideBack
        '
        Me.bSlideBack.Checked = True
        Me.bSlideBack.CheckState = System.Windows.Forms.CheckState.Checked
        Me.bSlideBack.Image = CType(resources.GetObject("bSlideBack.Image"), System.Drawing.Image)
        Me.bSlideBack.Name = "bSlideBack"
        Me.bSlideBack.Size = New System.Drawing.Size(169, 22)
        Me.bSlideBack.Text = "Slide Back"
        '
        'bSlideForward
        '
        Me.bSlideForward.Image = CType(resources.GetObject("bSlideForward.Image"), System.Drawing.Image)
        Me.bSlideForward.Name = "bSlideForward"
        Me.bSlideForward.Size = New System.Drawing.Size(169, 22)
        Me.bSlideForward.Text = "Slide Forward"
        '
        'tbS1
        '
        Me.tbS1.Name = "tbS1"
        Me.tbS1.Size = New System.Drawing.Size(166, 6)
        '
        'bSlideOFF
        '
        Me.bSlideOFF.Image = CType(resources.GetObject("bSlideOFF.Image"), System.Drawing.Image)
        Me.bSlideOFF.Name = "bSlideOFF"
        Me.bSlideOFF.Size = New System.Drawing.Size(169, 22)
        Me.bSlideOFF.Text = "Slide Show is OFF"
        '
        'bSlideON
        '
        Me.bSlideON.Image = CType(resources.GetObject("bSlideON.Image"), System.Drawing.Image)
        Me.bSlideON.Name = "bSlideON"
        Me.bSlideON.Size = New System.Drawing.Size(169, 22)
        Me.bSlideON.Text = "Slide Show is ON"
        Me.bSlideON.Visible = False
        '
        'tbS2
        '
        Me.tbS2.Name = "tbS2"
        Me.tbS2.Size = New System.Drawing.Size(166, 6)
        '
        'bSlideTimer
        '
        Me.bSlideTimer.Name = "bSlideTimer"
        Me.bSlideTimer.Size = New System.Drawing.Size(100, 21)
        Me.bSlideTimer.Text = "10000"
        '
        'ts1
        '
        Me.ts1.Name = "ts1"
        Me.ts1.Size = New System.Drawing.Size(6, 31)
        '
        'SB
        '
        Me.SB.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sbFileName, Me.sbFileSize, Me.sbL1, Me.sbImageSize, Me.sbL2, Me.sbPB})
        Me.SB.Location = New System.Drawing.Point(0, 356)
        Me.SB.Name = "SB"
        Me.SB.Size = New System.Drawing.Size(658, 22)
        Me.SB.TabIndex = 2
        '
        'sbFileName
        '
        Me.sbFileName.Image = CType(resources.GetObject("sbFileName.Image"), System.Drawing.Image)
        Me.sbFileName.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.sbFileName.Name = "sbFileName"
        Me.sbFileName.Size = New System.Drawing.Size(342, 17)
        Me.sbFileName.Spring = True
        Me.sbFileName.Text = "Status"
        Me.sbFileName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sbFileSize
        '
        Me.sbFileSize.Image = CType(resources.GetObject("sbFileSize.Image"), System.Drawing.Image)
        Me.sbFileSize.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.sbFileSize.Name = "sbFileSize"
        Me.sbFileSize.Size = New System.Drawing.Size(61, 17)
        Me.sbFileSize.Text = "File Size"
        '
        'sbL1
        '
        Me.sbL1.Name = "sbL1"
        Me.sbL1.Size = New System.Drawing.Size(16, 17)
        Me.sbL1.Text = "   "
        '
        'sbImageSize
        '
        Me.sbImageSize.Image = CType(resources.GetObject("sbImageSize.Image"), System.Drawing.Image)
        Me.sbImageSize.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.sbImageSize.Name = "sbImageSize"
        Me.sbImageSize.Size = New System.Drawing.Size(75, 17)
        Me.sbImageSize.Text = "Image Size"
        '
        'sbL2
        '
        Me.sbL2.Name = "sbL2"
        Me.sbL2.Size = New System.Drawing.Size(16, 17)
        Me.sbL2.Text = "   "
        '
        'sbPB
        '
        Me.sbPB.Name = "sbPB"
        Me.sbPB.Size = New System.Drawing.Size(100, 16)
        '
        'Pic
        '
        Me.Pic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pic.Location = New System.Drawing.Point(0, 55)
        Me.Pic.Name = "Pic"
        Me.Pic.Size = New System.Drawing.Size(658, 301)
        Me.Pic.TabIndex = 3
        Me.Pic.TabStop = False
        '
        'Cal
        '
        Me.Cal.CustomFormat = ""
        Me.Cal.Location = New System.Drawing.Point(199, 29)
        Me.Cal.Name = "Cal"
        Me.Cal.Size = New System.Drawing.Size(208, 20)
        Me.Cal.TabIndex = 4
        Me.Cal.TabStop = False
        '
        'Timer
        '
        Me.Timer.Interval = 1000
        '
        'DGR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(658, 378)
        Me.Controls.Add(Me.Cal)
        Me.Controls.Add(Me.Pic)
        Me.Controls.Add(Me.SB)
        Me.Controls.Add(Me.TB)
        Me.Controls.Add(Me.MB)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MB
        Me.Name = "DGR"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Daily Garfield Reader"
        Me.MB.ResumeLayout(False)
        Me.MB.PerformLayout()
        Me.TB.ResumeLayout(False)
        Me.TB.PerformLayout()
        Me.SB.ResumeLayout(False)
        Me.SB.PerformLayout()
        CType(Me.Pic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MB As System.Windows.Forms.MenuStrip
    Friend WithEvents TB As System.Windows.Forms.ToolStrip
    Friend WithEvents SB As System.Windows.Forms.StatusStrip
    Friend WithEvents Pic As System.Windows.Forms.PictureBox
    Friend WithEvents bBack As System.Windows.Forms.ToolStripButton
    Friend WithEvents bNow As System.Windows.Forms.ToolStripButton
    Friend WithEvents bNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents bDir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Cal As System.Windows.Forms.DateTimePicker
    Friend WithEvents sbFileName As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sbImageSize As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sbFileSize As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sbPB As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents mAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mWebSite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bSlide As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents bSlideOFF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbS1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents bSlideBack As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bSlideForward As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbS2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents bSlideTimer As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents bSlideON As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mNav As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mBack As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mNow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mForward As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mAuthor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bZip As System.Windows.Forms.ToolStripButton
    Friend WithEvents mExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sbL1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sbL2 As System.Windows.Forms.ToolStripStatusLabel

End Class
