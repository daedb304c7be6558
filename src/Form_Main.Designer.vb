<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Main
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Main))
        Me.CMS_Music = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_Play = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_Pause = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_Skip = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_Prev = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_Stop = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem_Shuffle = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_Rescan = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem_Window = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_SizeMini = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_SizeNormal = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_SizeMax = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem_Config = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_CkUpd = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem_Donate = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_Help = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_About = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_Exit = New System.Windows.Forms.ToolStripMenuItem
        Me.Timer_MP3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_POS = New System.Windows.Forms.Timer(Me.components)
        Me.IMG_Play = New System.Windows.Forms.PictureBox
        Me.IMG_Pause = New System.Windows.Forms.PictureBox
        Me.IMG_Stop = New System.Windows.Forms.PictureBox
        Me.IMG_Next = New System.Windows.Forms.PictureBox
        Me.IMG_Close = New System.Windows.Forms.PictureBox
        Me.IMG_Prg = New System.Windows.Forms.PictureBox
        Me.Label_Music = New System.Windows.Forms.Label
        Me.IMG_BlockSong = New System.Windows.Forms.PictureBox
        Me.Label_Time = New System.Windows.Forms.Label
        Me.Timer_MusicInfo = New System.Windows.Forms.Timer(Me.components)
        Me.IMG_Playlist = New System.Windows.Forms.PictureBox
        Me.WebBrowser_Stats = New System.Windows.Forms.WebBrowser
        Me.Timer_Update = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Close = New System.Windows.Forms.Timer(Me.components)
        Me.NotifyIcon_Music = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.IMG_Prev = New System.Windows.Forms.PictureBox
        Me.CMS_Music.SuspendLayout()
        CType(Me.IMG_Play, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IMG_Pause, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IMG_Stop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IMG_Next, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IMG_Close, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IMG_Prg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IMG_BlockSong, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IMG_Playlist, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IMG_Prev, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CMS_Music
        '
        Me.CMS_Music.BackColor = System.Drawing.Color.Transparent
        Me.CMS_Music.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Play, Me.ToolStripMenuItem_Pause, Me.ToolStripMenuItem_Skip, Me.ToolStripMenuItem_Prev, Me.ToolStripMenuItem_Stop, Me.ToolStripSeparator1, Me.ToolStripMenuItem_Shuffle, Me.ToolStripMenuItem_Rescan, Me.ToolStripSeparator2, Me.ToolStripMenuItem_Window, Me.ToolStripSeparator3, Me.ToolStripMenuItem_Config, Me.ToolStripMenuItem_CkUpd, Me.ToolStripSeparator4, Me.ToolStripMenuItem_Donate, Me.ToolStripMenuItem_Help, Me.ToolStripMenuItem_About, Me.ToolStripMenuItem_Exit})
        Me.CMS_Music.Name = "ContextMenuStrip1"
        Me.CMS_Music.Size = New System.Drawing.Size(205, 336)
        '
        'ToolStripMenuItem_Play
        '
        Me.ToolStripMenuItem_Play.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripMenuItem_Play.ForeColor = System.Drawing.Color.Black
        Me.ToolStripMenuItem_Play.Name = "ToolStripMenuItem_Play"
        Me.ToolStripMenuItem_Play.Size = New System.Drawing.Size(204, 22)
        Me.ToolStripMenuItem_Play.Text = "Play"
        '
        'ToolStripMenuItem_Pause
        '
        Me.ToolStripMenuItem_Pause.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripMenuItem_Pause.ForeColor = System.Drawing.Color.Black
        Me.ToolStripMenuItem_Pause.Name = "ToolStripMenuItem_Pause"
        Me.ToolStripMenuItem_Pause.Size = New System.Drawing.Size(204, 22)
        Me.ToolStripMenuItem_Pause.Text = "Pause"
        '
        'ToolStripMenuItem_Skip
        '
        Me.ToolStripMenuItem_Skip.ForeColor = System.Drawing.Color.Black
        Me.ToolStripMenuItem_Skip.Name = "ToolStripMenuItem_Skip"
        Me.ToolStripMenuItem_Skip.Size = New System.Drawing.Size(204, 22)
        Me.ToolStripMenuItem_Skip.Text = "Next"
        '
        'ToolStripMenuItem_Prev
        '
        Me.ToolStripMenuItem_Prev.Name = "ToolStripMenuItem_Prev"
        Me.ToolStripMenuItem_Prev.Size = New System.Drawing.Size(204, 22)
        Me.ToolStripMenuItem_Prev.Text = "Prev"
        '
        'ToolStripMenuItem_Stop
        '
        Me.ToolStripMenuItem_Stop.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripMenuItem_Stop.ForeColor = System.Drawing.Color.Black
        Me.ToolStripMenuItem_Stop.Name = "ToolStripMenuItem_Stop"
        Me.ToolStripMenuItem_Stop.Size = New System.Drawing.Size(204, 22)
        Me.ToolStripMenuItem_Stop.Text = "Stop"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.ForeColor = System.Drawing.Color.MediumBlue
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(201, 6)
        '
        'ToolStripMenuItem_Shuffle
        '
        Me.ToolStripMenuItem_Shuffle.Name = "ToolStripMenuItem_Shuffle"
        Me.ToolStripMenuItem_Shuffle.Size = New System.Drawing.Size(204, 22)
        Me.ToolStripMenuItem_Shuffle.Text = "Shuffle current playlist"
        '
        'ToolStripMenuItem_Rescan
        '
        Me.ToolStripMenuItem_Rescan.ForeColor = System.Drawing.Color.Black
        Me.ToolStripMenuItem_Rescan.Name = "ToolStripMenuItem_Rescan"
        Me.ToolStripMenuItem_Rescan.Size = New System.Drawing.Size(204, 22)
        Me.ToolStripMenuItem_Rescan.Text = "Rescan music directories"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(201, 6)
        '
        'ToolStripMenuItem_Window
        '
        Me.ToolStripMenuItem_Window.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_SizeMini, Me.ToolStripMenuItem_SizeNormal, Me.ToolStripMenuItem_SizeMax})
        Me.ToolStripMenuItem_Window.ForeColor = System.Drawing.Color.Black
        Me.ToolStripMenuItem_Window.Name = "ToolStripMenuItem_Window"
        Me.ToolStripMenuItem_Window.Size = New System.Drawing.Size(204, 22)
        Me.ToolStripMenuItem_Window.Text = "Window size"
        '
        'ToolStripMenuItem_SizeMini
        '
        Me.ToolStripMenuItem_SizeMini.Name = "ToolStripMenuItem_SizeMini"
        Me.ToolStripMenuItem_SizeMini.Size = New System.Drawing.Size(120, 22)
        Me.ToolStripMenuItem_SizeMini.Text = "Mini"
        '
        'ToolStripMenuItem_SizeNormal
        '
        Me.ToolStripMenuItem_SizeNormal.Name = "ToolStripMenuItem_SizeNormal"
        Me.ToolStripMenuItem_SizeNormal.Size = New System.Drawing.Size(120, 22)
        Me.ToolStripMenuItem_SizeNormal.Text = "Normal"
        '
        'ToolStripMenuItem_SizeMax
        '
        Me.ToolStripMenuItem_SizeMax.Name = "ToolStripMenuItem_SizeMax"
        Me.ToolStripMenuItem_SizeMax.Size = New System.Drawing.Size(120, 22)
        Me.ToolStripMenuItem_SizeMax.Text = "Enlarged"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(201, 6)
        '
        'ToolStripMenuItem_Config
        '
        Me.ToolStripMenuItem_Config.ForeColor = System.Drawing.Color.Black
        Me.ToolStripMenuItem_Config.Name = "ToolStripMenuItem_Config"
        Me.ToolStripMenuItem_Config.Size = New System.Drawing.Size(204, 22)
        Me.ToolStripMenuItem_Config.Text = "Options"
        '
        'ToolStripMenuItem_CkUpd
        '
        Me.ToolStripMenuItem_CkUpd.ForeColor = System.Drawing.Color.Black
        Me.ToolStripMenuItem_CkUpd.Name = "ToolStripMenuItem_CkUpd"
        Me.ToolStripMenuItem_CkUpd.Size = New System.Drawing.Size(204, 22)
        Me.ToolStripMenuItem_CkUpd.Text = "Check for updates"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(201, 6)
        '
        'ToolStripMenuItem_Donate
        '
        Me.ToolStripMenuItem_Donate.Name = "ToolStripMenuItem_Donate"
        Me.ToolStripMenuItem_Donate.Size = New System.Drawing.Size(204, 22)
        Me.ToolStripMenuItem_Donate.Text = "Donate and register"
        '
        'ToolStripMenuItem_Help
        '
        Me.ToolStripMenuItem_Help.Name = "ToolStripMenuItem_Help"
        Me.ToolStripMenuItem_Help.Size = New System.Drawing.Size(204, 22)
        Me.ToolStripMenuItem_Help.Text = "Help"
        '
        'ToolStripMenuItem_About
        '
        Me.ToolStripMenuItem_About.ForeColor = System.Drawing.Color.Black
        Me.ToolStripMenuItem_About.Name = "ToolStripMenuItem_About"
        Me.ToolStripMenuItem_About.Size = New System.Drawing.Size(204, 22)
        Me.ToolStripMenuItem_About.Text = "About"
        '
        'ToolStripMenuItem_Exit
        '
        Me.ToolStripMenuItem_Exit.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripMenuItem_Exit.ForeColor = System.Drawing.Color.Black
        Me.ToolStripMenuItem_Exit.Name = "ToolStripMenuItem_Exit"
        Me.ToolStripMenuItem_Exit.Size = New System.Drawing.Size(204, 22)
        Me.ToolStripMenuItem_Exit.Text = "Exit"
        '
        'Timer_MP3
        '
        Me.Timer_MP3.Interval = 500
        '
        'Timer_POS
        '
        Me.Timer_POS.Interval = 10
        '
        'IMG_Play
        '
        Me.IMG_Play.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IMG_Play.BackColor = System.Drawing.Color.Transparent
        Me.IMG_Play.BackgroundImage = CType(resources.GetObject("IMG_Play.BackgroundImage"), System.Drawing.Image)
        Me.IMG_Play.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.IMG_Play.Cursor = System.Windows.Forms.Cursors.Hand
        Me.IMG_Play.Location = New System.Drawing.Point(481, 2)
        Me.IMG_Play.Name = "IMG_Play"
        Me.IMG_Play.Size = New System.Drawing.Size(16, 16)
        Me.IMG_Play.TabIndex = 1
        Me.IMG_Play.TabStop = False
        '
        'IMG_Pause
        '
        Me.IMG_Pause.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IMG_Pause.BackColor = System.Drawing.Color.Transparent
        Me.IMG_Pause.BackgroundImage = CType(resources.GetObject("IMG_Pause.BackgroundImage"), System.Drawing.Image)
        Me.IMG_Pause.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.IMG_Pause.Cursor = System.Windows.Forms.Cursors.Hand
        Me.IMG_Pause.Location = New System.Drawing.Point(501, 2)
        Me.IMG_Pause.Name = "IMG_Pause"
        Me.IMG_Pause.Size = New System.Drawing.Size(16, 16)
        Me.IMG_Pause.TabIndex = 2
        Me.IMG_Pause.TabStop = False
        '
        'IMG_Stop
        '
        Me.IMG_Stop.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IMG_Stop.BackColor = System.Drawing.Color.Transparent
        Me.IMG_Stop.BackgroundImage = CType(resources.GetObject("IMG_Stop.BackgroundImage"), System.Drawing.Image)
        Me.IMG_Stop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.IMG_Stop.Cursor = System.Windows.Forms.Cursors.Hand
        Me.IMG_Stop.Location = New System.Drawing.Point(520, 2)
        Me.IMG_Stop.Name = "IMG_Stop"
        Me.IMG_Stop.Size = New System.Drawing.Size(16, 16)
        Me.IMG_Stop.TabIndex = 3
        Me.IMG_Stop.TabStop = False
        '
        'IMG_Next
        '
        Me.IMG_Next.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IMG_Next.BackColor = System.Drawing.Color.Transparent
        Me.IMG_Next.BackgroundImage = CType(resources.GetObject("IMG_Next.BackgroundImage"), System.Drawing.Image)
        Me.IMG_Next.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.IMG_Next.Cursor = System.Windows.Forms.Cursors.Hand
        Me.IMG_Next.Location = New System.Drawing.Point(558, 2)
        Me.IMG_Next.Name = "IMG_Next"
        Me.IMG_Next.Size = New System.Drawing.Size(16, 16)
        Me.IMG_Next.TabIndex = 4
        Me.IMG_Next.TabStop = False
        '
        'IMG_Close
        '
        Me.IMG_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IMG_Close.BackColor = System.Drawing.Color.Transparent
        Me.IMG_Close.BackgroundImage = CType(resources.GetObject("IMG_Close.BackgroundImage"), System.Drawing.Image)
        Me.IMG_Close.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.IMG_Close.Cursor = System.Windows.Forms.Cursors.Hand
        Me.IMG_Close.Location = New System.Drawing.Point(581, 2)
        Me.IMG_Close.Name = "IMG_Close"
        Me.IMG_Close.Size = New System.Drawing.Size(16, 16)
        Me.IMG_Close.TabIndex = 5
        Me.IMG_Close.TabStop = False
        '
        'IMG_Prg
        '
        Me.IMG_Prg.BackColor = System.Drawing.Color.Transparent
        Me.IMG_Prg.BackgroundImage = CType(resources.GetObject("IMG_Prg.BackgroundImage"), System.Drawing.Image)
        Me.IMG_Prg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.IMG_Prg.Cursor = System.Windows.Forms.Cursors.Hand
        Me.IMG_Prg.Location = New System.Drawing.Point(2, 2)
        Me.IMG_Prg.Name = "IMG_Prg"
        Me.IMG_Prg.Size = New System.Drawing.Size(16, 16)
        Me.IMG_Prg.TabIndex = 6
        Me.IMG_Prg.TabStop = False
        '
        'Label_Music
        '
        Me.Label_Music.BackColor = System.Drawing.Color.Transparent
        Me.Label_Music.ForeColor = System.Drawing.Color.Black
        Me.Label_Music.Location = New System.Drawing.Point(56, 4)
        Me.Label_Music.MaximumSize = New System.Drawing.Size(365, 13)
        Me.Label_Music.Name = "Label_Music"
        Me.Label_Music.Size = New System.Drawing.Size(365, 13)
        Me.Label_Music.TabIndex = 7
        Me.Label_Music.Text = "music data"
        Me.Label_Music.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'IMG_BlockSong
        '
        Me.IMG_BlockSong.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IMG_BlockSong.BackColor = System.Drawing.Color.Transparent
        Me.IMG_BlockSong.BackgroundImage = CType(resources.GetObject("IMG_BlockSong.BackgroundImage"), System.Drawing.Image)
        Me.IMG_BlockSong.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.IMG_BlockSong.Cursor = System.Windows.Forms.Cursors.Hand
        Me.IMG_BlockSong.Location = New System.Drawing.Point(454, 2)
        Me.IMG_BlockSong.Name = "IMG_BlockSong"
        Me.IMG_BlockSong.Size = New System.Drawing.Size(16, 16)
        Me.IMG_BlockSong.TabIndex = 8
        Me.IMG_BlockSong.TabStop = False
        '
        'Label_Time
        '
        Me.Label_Time.BackColor = System.Drawing.Color.Transparent
        Me.Label_Time.ForeColor = System.Drawing.Color.Black
        Me.Label_Time.Location = New System.Drawing.Point(12, 2)
        Me.Label_Time.Name = "Label_Time"
        Me.Label_Time.Size = New System.Drawing.Size(42, 16)
        Me.Label_Time.TabIndex = 9
        Me.Label_Time.Text = "00:00"
        Me.Label_Time.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Timer_MusicInfo
        '
        '
        'IMG_Playlist
        '
        Me.IMG_Playlist.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IMG_Playlist.BackColor = System.Drawing.Color.Transparent
        Me.IMG_Playlist.BackgroundImage = CType(resources.GetObject("IMG_Playlist.BackgroundImage"), System.Drawing.Image)
        Me.IMG_Playlist.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.IMG_Playlist.Cursor = System.Windows.Forms.Cursors.Hand
        Me.IMG_Playlist.Location = New System.Drawing.Point(427, 2)
        Me.IMG_Playlist.Name = "IMG_Playlist"
        Me.IMG_Playlist.Size = New System.Drawing.Size(16, 16)
        Me.IMG_Playlist.TabIndex = 10
        Me.IMG_Playlist.TabStop = False
        '
        'WebBrowser_Stats
        '
        Me.WebBrowser_Stats.Location = New System.Drawing.Point(276, 0)
        Me.WebBrowser_Stats.Margin = New System.Windows.Forms.Padding(0)
        Me.WebBrowser_Stats.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser_Stats.Name = "WebBrowser_Stats"
        Me.WebBrowser_Stats.ScriptErrorsSuppressed = True
        Me.WebBrowser_Stats.ScrollBarsEnabled = False
        Me.WebBrowser_Stats.Size = New System.Drawing.Size(48, 21)
        Me.WebBrowser_Stats.TabIndex = 107
        Me.WebBrowser_Stats.Visible = False
        '
        'Timer_Update
        '
        Me.Timer_Update.Interval = 30000
        '
        'Timer_Close
        '
        Me.Timer_Close.Interval = 10000
        '
        'NotifyIcon_Music
        '
        Me.NotifyIcon_Music.ContextMenuStrip = Me.CMS_Music
        Me.NotifyIcon_Music.Icon = CType(resources.GetObject("NotifyIcon_Music.Icon"), System.Drawing.Icon)
        Me.NotifyIcon_Music.Text = "Shuffle Music Player"
        Me.NotifyIcon_Music.Visible = True
        '
        'IMG_Prev
        '
        Me.IMG_Prev.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IMG_Prev.BackColor = System.Drawing.Color.Transparent
        Me.IMG_Prev.BackgroundImage = CType(resources.GetObject("IMG_Prev.BackgroundImage"), System.Drawing.Image)
        Me.IMG_Prev.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.IMG_Prev.Cursor = System.Windows.Forms.Cursors.Hand
        Me.IMG_Prev.Location = New System.Drawing.Point(539, 2)
        Me.IMG_Prev.Name = "IMG_Prev"
        Me.IMG_Prev.Size = New System.Drawing.Size(16, 16)
        Me.IMG_Prev.TabIndex = 108
        Me.IMG_Prev.TabStop = False
        '
        'Form_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.RoyalBlue
        Me.ClientSize = New System.Drawing.Size(600, 20)
        Me.ContextMenuStrip = Me.CMS_Music
        Me.Controls.Add(Me.IMG_Prev)
        Me.Controls.Add(Me.WebBrowser_Stats)
        Me.Controls.Add(Me.IMG_Playlist)
        Me.Controls.Add(Me.IMG_BlockSong)
        Me.Controls.Add(Me.IMG_Prg)
        Me.Controls.Add(Me.IMG_Close)
        Me.Controls.Add(Me.IMG_Next)
        Me.Controls.Add(Me.IMG_Stop)
        Me.Controls.Add(Me.IMG_Pause)
        Me.Controls.Add(Me.IMG_Play)
        Me.Controls.Add(Me.Label_Time)
        Me.Controls.Add(Me.Label_Music)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Shuffle MP3 Player"
        Me.TopMost = True
        Me.CMS_Music.ResumeLayout(False)
        CType(Me.IMG_Play, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IMG_Pause, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IMG_Stop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IMG_Next, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IMG_Close, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IMG_Prg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IMG_BlockSong, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IMG_Playlist, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IMG_Prev, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CMS_Music As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_Play As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Pause As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Stop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer_MP3 As System.Windows.Forms.Timer
    Friend WithEvents Timer_POS As System.Windows.Forms.Timer
    Friend WithEvents IMG_Play As System.Windows.Forms.PictureBox
    Friend WithEvents IMG_Pause As System.Windows.Forms.PictureBox
    Friend WithEvents IMG_Stop As System.Windows.Forms.PictureBox
    Friend WithEvents IMG_Next As System.Windows.Forms.PictureBox
    Friend WithEvents IMG_Close As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripMenuItem_Skip As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Config As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem_Rescan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents IMG_Prg As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Music As System.Windows.Forms.Label
    Friend WithEvents ToolStripMenuItem_About As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IMG_BlockSong As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripMenuItem_CkUpd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label_Time As System.Windows.Forms.Label
    Friend WithEvents Timer_MusicInfo As System.Windows.Forms.Timer
    Friend WithEvents IMG_Playlist As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripMenuItem_Help As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem_Window As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WebBrowser_Stats As System.Windows.Forms.WebBrowser
    Friend WithEvents ToolStripMenuItem_Donate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_SizeMini As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_SizeNormal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_SizeMax As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Timer_Update As System.Windows.Forms.Timer
    Friend WithEvents Timer_Close As System.Windows.Forms.Timer
    Friend WithEvents NotifyIcon_Music As System.Windows.Forms.NotifyIcon
    Friend WithEvents ToolStripMenuItem_Shuffle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Prev As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IMG_Prev As System.Windows.Forms.PictureBox
End Class
